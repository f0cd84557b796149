-- rf3_pick_find_so_line_matching_pallet: stock records (warehouse, location, pallet, rec_num) able to fill one sales order line.
-- RETURN: number of rows; -2 the line is released to a works order; -3 no stock matches the line.
SELECT p.warehouse, p.location, t.pallet_no, t.rec_num
FROM so_detail d JOIN stock t ON t.client = d.client AND t.item_no = d.item_no AND t.qty > 0
  AND (coalesce(d.grade, '') = '' OR t.grade = d.grade) AND (coalesce(d.lot_no, '') = '' OR t.lot_no = d.lot_no) AND (coalesce(d.batch_no, '') = '' OR t.batch_no = d.batch_no)
JOIN pallet p ON p.pallet_no = t.pallet_no
WHERE d.client = coalesce(@client, '') AND d.so_no = coalesce(@so_no, '') AND d.line_no = coalesce(@line_no, 0)
  AND NOT EXISTS(SELECT 1 FROM stock_movement m WHERE m.client = d.client AND m.sales_order = d.so_no AND m.so_line_no = d.line_no)
ORDER BY t.rec_num;
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN EXISTS(SELECT 1 FROM stock_movement WHERE client = coalesce(@client, '') AND sales_order = coalesce(@so_no, '') AND so_line_no = coalesce(@line_no, 0)) THEN -2
  ELSE coalesce(nullif((SELECT count(*) FROM so_detail d JOIN stock t ON t.client = d.client AND t.item_no = d.item_no AND t.qty > 0
    AND (coalesce(d.grade, '') = '' OR t.grade = d.grade) AND (coalesce(d.lot_no, '') = '' OR t.lot_no = d.lot_no) AND (coalesce(d.batch_no, '') = '' OR t.batch_no = d.batch_no)
    WHERE d.client = coalesce(@client, '') AND d.so_no = coalesce(@so_no, '') AND d.line_no = coalesce(@line_no, 0)), 0), -3) END);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -2 THEN 'Line released to a works order.' WHEN -3 THEN 'No stock matches the line.' ELSE '' END);
