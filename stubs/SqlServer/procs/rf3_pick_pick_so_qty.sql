-- rf3_pick_pick_so_qty: picks @pick_qty of an item from a stock record (@rec_num, else the first on @pallet_no_from /
-- @location_from) onto the pack pallet @pallet_no_to against a sales order line. @sqlstatus: <0 error, 0 picked,
-- 1 every line of the order is now picked and the order closed.
INSERT OR REPLACE INTO _out VALUES('v_rec', coalesce(nullif(@rec_num, 0), (SELECT t.rec_num FROM stock t JOIN pallet p ON p.pallet_no = t.pallet_no
  WHERE t.client = coalesce(@client, '') AND t.item_no = coalesce(@item_no, '') AND t.qty > 0 AND (coalesce(@pallet_no_from, '') = '' OR t.pallet_no = @pallet_no_from)
    AND (coalesce(@location_from, '') = '' OR p.location = @location_from) ORDER BY t.qty >= CAST(@pick_qty AS REAL) DESC, t.rec_num LIMIT 1)));
INSERT OR REPLACE INTO _out VALUES('v_qty', CAST(coalesce(@pick_qty, '0') AS REAL));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM so_detail WHERE client = coalesce(@client, '') AND so_no = coalesce(@so_no, '') AND line_no = coalesce(@line_no, 0)) THEN -1
  WHEN EXISTS(SELECT 1 FROM so_header WHERE client = @client AND so_no = @so_no AND status2 IN ('CLOSED', 'CANCELLED', 'PICKED')) THEN -2
  WHEN (SELECT value FROM _out WHERE name = 'v_qty') <= 0 THEN -4
  WHEN coalesce(@pallet_no_to, '') = '' THEN -6
  WHEN coalesce((SELECT qty FROM stock WHERE rec_num = (SELECT value FROM _out WHERE name = 'v_rec') AND item_no = @item_no), 0) < (SELECT value FROM _out WHERE name = 'v_qty') THEN -5
  ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT @pallet_no_to, @client, coalesce(@warehouse_from, ''), coalesce((SELECT despatch_station FROM so_header WHERE client = @client AND so_no = @so_no), ''), 'PACKED'
WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock SET qty = qty - (SELECT value FROM _out WHERE name = 'v_qty')
WHERE rec_num = (SELECT value FROM _out WHERE name = 'v_rec') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO despatch_detail(client, pallet_no, so_no, so_line_no, wo_no, rec_num, item_no, qty, uom, serial_no)
SELECT @client, @pallet_no_to, @so_no, @line_no, '', (SELECT value FROM _out WHERE name = 'v_rec'), @item_no, (SELECT value FROM _out WHERE name = 'v_qty'),
       coalesce(nullif(@pick_uom, ''), (SELECT uom FROM stock WHERE rec_num = (SELECT value FROM _out WHERE name = 'v_rec'))), ''
WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE so_detail SET qty_picked = coalesce(qty_picked, 0) + (SELECT value FROM _out WHERE name = 'v_qty'),
  status = CASE WHEN coalesce(qty_picked, 0) + (SELECT value FROM _out WHERE name = 'v_qty') >= qty THEN 'PICKED' ELSE 'PICKING' END
WHERE client = @client AND so_no = @so_no AND line_no = @line_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE so_header SET status2 = CASE WHEN EXISTS(SELECT 1 FROM so_detail d WHERE d.client = so_header.client AND d.so_no = so_header.so_no AND coalesce(d.qty_picked, 0) < d.qty) THEN 'PICKING' ELSE 'CLOSED' END
WHERE client = @client AND so_no = @so_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE so_header SET status = status2 WHERE client = @client AND so_no = @so_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0
  AND EXISTS(SELECT 1 FROM so_header WHERE client = @client AND so_no = @so_no AND status2 = 'CLOSED') THEN 1 ELSE (SELECT value FROM _out WHERE name = 'RETURN') END);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN')
  WHEN -1 THEN 'Sales order ' || coalesce(@so_no, '') || ' line ' || coalesce(@line_no, '') || ' not found.'
  WHEN -2 THEN 'Sales order ' || @so_no || ' is closed.'
  WHEN -4 THEN 'Pick qty must be more than zero.'
  WHEN -5 THEN 'Not enough stock of ' || coalesce(@item_no, '') || ' on pallet ' || coalesce(@pallet_no_from, '') || '.'
  WHEN -6 THEN 'No pack pallet given.'
  WHEN 1 THEN 'Sales order ' || @so_no || ' closed.' ELSE 'Picked OK.' END);
