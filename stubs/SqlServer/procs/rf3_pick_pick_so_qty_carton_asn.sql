-- rf3_pick_pick_so_qty_carton_asn: picks a whole carton (its stock qty, @pick_qty if given, and its serials) onto pack pallet
-- @pallet_no_to against the first open sales order line of the carton's item. @sqlstatus: <0 error, 0 picked, 1 order closed.
INSERT OR REPLACE INTO _out VALUES('v_line', (SELECT d.line_no FROM so_detail d JOIN carton c ON c.client = d.client AND c.item_no = d.item_no
  WHERE d.client = coalesce(@client, '') AND d.so_no = coalesce(@so_no, '') AND c.carton_no = coalesce(@carton_no, '') ORDER BY coalesce(d.qty_picked, 0) >= d.qty, d.line_no LIMIT 1));
INSERT OR REPLACE INTO _out VALUES('v_qty', coalesce(nullif(CAST(coalesce(@pick_qty, '') AS REAL), 0), (SELECT qty FROM carton WHERE client = @client AND carton_no = @carton_no)));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM carton WHERE client = coalesce(@client, '') AND carton_no = coalesce(@carton_no, '')) THEN -1
  WHEN EXISTS(SELECT 1 FROM so_header WHERE client = @client AND so_no = coalesce(@so_no, '') AND status2 IN ('CLOSED', 'CANCELLED', 'PICKED')) THEN -2
  WHEN (SELECT value FROM _out WHERE name = 'v_line') IS NULL THEN -3
  WHEN coalesce(@pallet_no_to, '') = '' THEN -6
  WHEN coalesce((SELECT t.qty FROM carton c JOIN stock t ON t.rec_num = c.rec_num WHERE c.client = @client AND c.carton_no = @carton_no), 0) < (SELECT value FROM _out WHERE name = 'v_qty') THEN -5
  ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT @pallet_no_to, @client, p.warehouse, coalesce(@despatch_station, ''), 'PACKED' FROM carton c JOIN pallet p ON p.pallet_no = c.pallet_no
WHERE c.client = @client AND c.carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock SET qty = qty - (SELECT value FROM _out WHERE name = 'v_qty')
WHERE rec_num = (SELECT rec_num FROM carton WHERE client = @client AND carton_no = @carton_no) AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO despatch_detail(client, pallet_no, so_no, so_line_no, wo_no, rec_num, item_no, qty, uom, serial_no)
SELECT @client, @pallet_no_to, @so_no, (SELECT value FROM _out WHERE name = 'v_line'), '', c.rec_num, c.item_no, (SELECT value FROM _out WHERE name = 'v_qty'), c.uom, ''
FROM carton c WHERE c.client = @client AND c.carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE serial SET pallet_no = @pallet_no_to, status = 'PICKED', amh_status = 'P', so_no = @so_no WHERE client = @client AND carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET pallet_no = @pallet_no_to WHERE client = @client AND carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE so_detail SET qty_picked = coalesce(qty_picked, 0) + (SELECT value FROM _out WHERE name = 'v_qty'),
  status = CASE WHEN coalesce(qty_picked, 0) + (SELECT value FROM _out WHERE name = 'v_qty') >= qty THEN 'PICKED' ELSE 'PICKING' END
WHERE client = @client AND so_no = @so_no AND line_no = (SELECT value FROM _out WHERE name = 'v_line') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE so_header SET status2 = CASE WHEN EXISTS(SELECT 1 FROM so_detail d WHERE d.client = so_header.client AND d.so_no = so_header.so_no AND coalesce(d.qty_picked, 0) < d.qty) THEN 'PICKING' ELSE 'CLOSED' END
WHERE client = @client AND so_no = @so_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE so_header SET status = status2 WHERE client = @client AND so_no = @so_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0
  AND EXISTS(SELECT 1 FROM so_header WHERE client = @client AND so_no = @so_no AND status2 = 'CLOSED') THEN 1 ELSE (SELECT value FROM _out WHERE name = 'RETURN') END);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN')
  WHEN -1 THEN 'Carton ' || coalesce(@carton_no, '') || ' not found.'
  WHEN -2 THEN 'Sales order ' || coalesce(@so_no, '') || ' is closed.'
  WHEN -3 THEN 'Sales order ' || coalesce(@so_no, '') || ' has no line for the carton''s item.'
  WHEN -5 THEN 'Carton ' || @carton_no || ' is no longer in stock.'
  WHEN -6 THEN 'No pack pallet given.'
  WHEN 1 THEN 'Sales order ' || @so_no || ' closed.' ELSE 'Carton ' || @carton_no || ' picked.' END);
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
