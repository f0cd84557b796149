-- rf3_pick_pick_so_sku: picks @sku_qty units of a SKU (barcode of the line's item, qty x its lowest-UOM qty; or the item no
-- itself, qty as is) from pallet @pallet_no_from onto pack pallet @pallet_no_to against a sales order line.
-- RETURN: <0 error, 0 picked, 1 the whole order is picked and closed.
INSERT OR REPLACE INTO _out VALUES('v_item', (SELECT item_no FROM so_detail WHERE client = coalesce(@client, '') AND so_no = coalesce(@so_no, '') AND line_no = coalesce(@line_no, 0)));
INSERT OR REPLACE INTO _out VALUES('v_qty', CAST(coalesce(@sku_qty, 0) AS REAL) * (SELECT CASE WHEN coalesce(@sku_no, '') = value THEN 1 ELSE
  (SELECT b.luom_qty FROM product_barcode b WHERE b.client = @client AND b.item_no = value AND b.barcode_no = @sku_no) END FROM _out WHERE name = 'v_item'));
INSERT OR REPLACE INTO _out VALUES('v_rec', (SELECT t.rec_num FROM stock t JOIN pallet p ON p.pallet_no = t.pallet_no
  WHERE t.client = @client AND t.item_no = (SELECT value FROM _out WHERE name = 'v_item') AND t.pallet_no = coalesce(@pallet_no_from, '') AND t.qty > 0
    AND (coalesce(@location_from, '') = '' OR p.location = @location_from) ORDER BY t.qty >= (SELECT value FROM _out WHERE name = 'v_qty') DESC, t.rec_num LIMIT 1));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN (SELECT value FROM _out WHERE name = 'v_item') IS NULL THEN -1
  WHEN EXISTS(SELECT 1 FROM so_header WHERE client = @client AND so_no = @so_no AND status2 IN ('CLOSED', 'CANCELLED', 'PICKED')) THEN -2
  WHEN (SELECT value FROM _out WHERE name = 'v_qty') IS NULL THEN -7
  WHEN (SELECT value FROM _out WHERE name = 'v_qty') <= 0 THEN -4
  WHEN coalesce(@pallet_no_to, '') = '' THEN -6
  WHEN coalesce((SELECT qty FROM stock WHERE rec_num = (SELECT value FROM _out WHERE name = 'v_rec')), 0) < (SELECT value FROM _out WHERE name = 'v_qty') THEN -5
  ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT @pallet_no_to, @client, coalesce(@warehouse_from, ''), coalesce(@despatch_station, ''), 'PACKED' WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock SET qty = qty - (SELECT value FROM _out WHERE name = 'v_qty')
WHERE rec_num = (SELECT value FROM _out WHERE name = 'v_rec') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO despatch_detail(client, pallet_no, so_no, so_line_no, wo_no, rec_num, item_no, qty, uom, serial_no)
SELECT @client, @pallet_no_to, @so_no, @line_no, '', t.rec_num, t.item_no, (SELECT value FROM _out WHERE name = 'v_qty'), t.uom, ''
FROM stock t WHERE t.rec_num = (SELECT value FROM _out WHERE name = 'v_rec') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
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
  WHEN -4 THEN 'SKU qty must be more than zero.'
  WHEN -5 THEN 'Not enough stock on pallet ' || coalesce(@pallet_no_from, '') || '.'
  WHEN -6 THEN 'No pack pallet given.'
  WHEN -7 THEN 'SKU ' || coalesce(@sku_no, '') || ' is not the item of the line.'
  WHEN 1 THEN 'Sales order ' || @so_no || ' closed.' ELSE 'Picked OK.' END);
