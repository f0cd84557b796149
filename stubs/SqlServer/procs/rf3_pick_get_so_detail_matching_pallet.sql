-- rf3_pick_get_so_detail_matching_pallet: pallets (with their zone and stock record) holding stock of one sales order line's item
-- (and grade/lot/batch when the line sets them).
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', '0');
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', '');
SELECT p.warehouse, p.location, t.pallet_no, t.qty, t.uom, coalesce(l.zone, '') AS zone, t.rec_num
FROM so_detail d JOIN stock t ON t.client = d.client AND t.item_no = d.item_no AND t.qty > 0
  AND (coalesce(d.grade, '') = '' OR t.grade = d.grade) AND (coalesce(d.lot_no, '') = '' OR t.lot_no = d.lot_no) AND (coalesce(d.batch_no, '') = '' OR t.batch_no = d.batch_no)
JOIN pallet p ON p.pallet_no = t.pallet_no LEFT JOIN location l ON l.warehouse = p.warehouse AND l.location = p.location
WHERE d.client = coalesce(@client, '') AND d.so_no = coalesce(@so_no, '') AND d.line_no = coalesce(@so_line_no, 0) ORDER BY t.rec_num;
