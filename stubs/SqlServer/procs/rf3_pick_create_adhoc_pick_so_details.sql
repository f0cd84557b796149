-- rf3_pick_create_adhoc_pick_so_details: (re)writes the lines of an ad-hoc sales order from the stock now on the pallets at
-- @warehouse/@location (the picker's mobile location): one line per item, UOM, grade, lot and batch.
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CASE WHEN NOT EXISTS(SELECT 1 FROM so_header WHERE client = coalesce(@client, '') AND so_no = coalesce(@so_no, '')) THEN -1
  WHEN NOT EXISTS(SELECT 1 FROM stock t JOIN pallet p ON p.pallet_no = t.pallet_no WHERE t.client = @client AND p.warehouse = coalesce(@warehouse, '') AND p.location = coalesce(@location, '') AND t.qty > 0) THEN -2 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = '@sqlstatus') WHEN -1 THEN 'Sales order ' || coalesce(@so_no, '') || ' not found.'
  WHEN -2 THEN 'There is no stock in location ' || coalesce(@location, '') || '.' ELSE 'Sales details for ' || @so_no || ' updated.' END);
DELETE FROM so_detail WHERE client = @client AND so_no = @so_no AND (SELECT value FROM _out WHERE name = '@sqlstatus') = 0;
INSERT INTO so_detail(client, so_no, line_no, item_no, item_description, uom, qty, qty_picked, grade, lot_no, batch_no, custom_lot, status)
SELECT @client, @so_no, row_number() OVER (ORDER BY t.item_no, t.uom, t.grade, t.lot_no, t.batch_no), t.item_no, max(coalesce(pr.item_description, '')), t.uom, sum(t.qty), 0, t.grade, t.lot_no, t.batch_no, '', 'WAITING'
FROM stock t JOIN pallet p ON p.pallet_no = t.pallet_no LEFT JOIN product pr ON pr.client = t.client AND pr.item_no = t.item_no
WHERE t.client = @client AND p.warehouse = @warehouse AND p.location = @location AND t.qty > 0 AND (SELECT value FROM _out WHERE name = '@sqlstatus') = 0
GROUP BY t.item_no, t.uom, t.grade, t.lot_no, t.batch_no;
