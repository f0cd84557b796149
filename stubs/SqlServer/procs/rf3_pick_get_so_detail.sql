-- rf3_pick_get_so_detail: the lines of one sales order with qty ordered vs picked and line status.
SELECT line_no, item_no, qty, qty_picked, uom, grade, lot_no, batch_no, custom_lot, item_description, item_size, item_color, item_class,
       supplier, owner, origin_country, ppq_packing, ppq_qty, udf1, udf2, udf3, udf4, udf5, expiry_date, prod_date, remarks, status
FROM so_detail WHERE client = coalesce(@client, '') AND so_no = coalesce(@so_no, '') ORDER BY line_no;
