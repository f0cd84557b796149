-- rf3_get_pack_pallet_items: the lines picked onto a pack (despatch) pallet with their stock attributes.
SELECT d.item_no, coalesce(p.item_description, '') AS item_description, d.qty, d.uom, t.grade, t.lot_no, t.batch_no, t.custom_lot_no, t.item_size, t.item_color,
       t.item_class, t.expiry_date, t.mfg_date, t.catch_weight, t.ppq_packing, t.ppq_qty, t.country_origin, t.supplier, t.owner,
       d.so_no, d.so_line_no, d.wo_no, d.serial_no, d.rec_num, d.dd_row_id
FROM despatch_detail d LEFT JOIN stock t ON t.rec_num = d.rec_num LEFT JOIN product p ON p.client = d.client AND p.item_no = d.item_no
WHERE (coalesce(@client, '') = '' OR d.client = @client) AND d.pallet_no = coalesce(@pallet_no, '') ORDER BY d.dd_row_id;
