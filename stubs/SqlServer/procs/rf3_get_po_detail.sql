-- rf3_get_po_detail: the lines of a purchase order.
SELECT pd_status, item_no, qty, qty_rcvd, uom, grade, lot_no, batch_no, item_size, item_color, item_class, supplier, owner, country_origin, ppq_packing, ppq_qty,
  udf1, udf2, udf3, udf4, udf5, line_remark, expiry_date, prod_date, item_height, item_width, item_depth, item_weight, line_no, currency, unit_cost,
  req_delivery_date, item_description, supplier_ref_no
FROM po_detail WHERE client = coalesce(@client, '') AND po_no = coalesce(@po_no, '') ORDER BY line_no;
