-- rf3_pick_get_pick_order: the tasks of a works (pick) order, one row each, with the order's header on every row; qty to move
-- vs moved, source pallet/location (pallet_no_from; pallet_from with one trailing blank, which its reader drops), the stock record's attributes
-- and receipt, the SO line's udfs and the item's serial flag (udfs and serials the schema does not keep are blank).
SELECT w.status, w.customer, coalesce(c.customer_name, '') AS customer_name, coalesce(nullif(w.dlvr_date, ''), '1900-01-01 00:00:00') AS dlvr_date,
       m.item_no, m.qty, coalesce(m.qty_moved, 0) AS qty_moved, m.uom, m.grade, m.lot_no, m.batch_no, m.custom_lot_no,
       m.pallet_from AS pallet_no_from, m.pallet_from || ' ' AS pallet_from, coalesce(l.zone, '') AS area_from, m.location_from, coalesce(p.item_description, '') AS item_description,
       m.rec_num, m.despatch_station, coalesce(m.pallet_to, '') AS pallet_no_to, t.item_size, t.item_color, t.item_class, t.supplier, t.owner, t.country_origin,
       '' AS ppq_packing, 0 AS ppq_qty, '' AS udf1, '' AS udf2, '' AS udf3, '' AS udf4, '' AS udf5, t.expiry_date, t.mfg_date,
       m.task_no, m.activity AS activity_no, m.remark, m.sales_order AS so_no, m.so_line_no, 0 AS catch_weight,
       '' AS so_udf1, '' AS so_udf2, '' AS so_udf3, '' AS so_udf4, '' AS so_udf5, '' AS so_udf6, '' AS so_udf7, '' AS so_udf8, '' AS so_udf9, '' AS so_udf10,
       coalesce(d.udf1, '') AS sd_udf1, coalesce(d.udf2, '') AS sd_udf2, coalesce(d.udf3, '') AS sd_udf3, coalesce(d.udf4, '') AS sd_udf4, coalesce(d.udf5, '') AS sd_udf5,
       '' AS sd_udf6, '' AS sd_udf7, '' AS sd_udf8, '' AS sd_udf9, '' AS sd_udf10,
       coalesce(t.receipt_no, '') AS receipt_no, coalesce(p.serial_no_flag, '') AS serial_no_flag, '' AS sd_serial_no
FROM works_order w JOIN stock_movement m ON m.works_order = w.wo_no
LEFT JOIN customer c ON c.client = w.client AND c.customer = w.customer
LEFT JOIN location l ON l.warehouse = m.warehouse_from AND l.location = m.location_from
LEFT JOIN stock t ON t.rec_num = m.rec_num
LEFT JOIN product p ON p.client = m.client AND p.item_no = m.item_no
LEFT JOIN so_detail d ON d.client = m.client AND d.so_no = m.sales_order AND d.line_no = m.so_line_no
WHERE w.client = coalesce(@client, '') AND w.wo_no = coalesce(@wo_no, '') ORDER BY m.task_no, m.activity;
