-- rf3_pick_get_so_detail: the lines of one sales order with qty ordered vs picked and line status; with the order's and
-- the line's user fields (none kept here: blank), the receipt the line is tied to (none: blank), the item's serial flag
-- and a serial the line asks for (none: blank), as frmPicking lists them.
SELECT d.line_no, d.item_no, d.qty, d.qty_picked, d.uom, d.grade, d.lot_no, d.batch_no, d.custom_lot, d.item_description, d.item_size, d.item_color, d.item_class,
       d.supplier, d.owner, d.origin_country, d.ppq_packing, d.ppq_qty, d.udf1, d.udf2, d.udf3, d.udf4, d.udf5, d.expiry_date, d.prod_date, d.remarks, d.status,
       '' AS so_udf1, '' AS so_udf2, '' AS so_udf3, '' AS so_udf4, '' AS so_udf5, '' AS so_udf6, '' AS so_udf7, '' AS so_udf8, '' AS so_udf9, '' AS so_udf10,
       '' AS sd_udf1, '' AS sd_udf2, '' AS sd_udf3, '' AS sd_udf4, '' AS sd_udf5, '' AS sd_udf6, '' AS sd_udf7, '' AS sd_udf8, '' AS sd_udf9, '' AS sd_udf10,
       '' AS receipt_no, coalesce(p.serial_no_flag, '') AS serial_no_flag, '' AS sd_serial_no
FROM so_detail d LEFT JOIN product p ON p.client = d.client AND p.item_no = d.item_no
WHERE d.client = coalesce(@client, '') AND d.so_no = coalesce(@so_no, '') ORDER BY d.line_no;
