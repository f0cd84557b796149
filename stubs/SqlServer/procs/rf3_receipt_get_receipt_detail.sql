-- rf3_receipt_get_receipt_detail: receipt lines received on one pallet (blank @receipt_no: any receipt of the client).
SELECT receipt_no, line_no, status, pallet_no, item_no, item_description, uom, qty, grade, lot_no, batch_no, custom_lot_no, item_size, item_color, item_class,
       expiry_date, mfg_date, catch_weight, item_height, item_width, item_depth, item_weight, ppq_packing, ppq_qty, country_origin, supplier, owner,
       udf1, udf2, udf3, udf4, udf5, line_remark, po_no, po_line_no, asn_line_no
FROM receipt_detail
WHERE client = coalesce(@client, '') AND pallet_no = coalesce(@pallet_no, '') AND (coalesce(@receipt_no, '') = '' OR receipt_no = @receipt_no)
ORDER BY receipt_no, line_no;
