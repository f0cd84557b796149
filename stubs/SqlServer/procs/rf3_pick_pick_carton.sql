-- rf3_pick_pick_carton: picks a whole carton assigned to a task of a works (pick) order onto pack pallet @pack_pallet_no
-- (its qty, serials and the carton itself). Row sqlstatus: -9 the carton is not assigned to the order, <0 other error,
-- 0 picked, 1 every task of the order is now picked.
INSERT OR REPLACE INTO _out VALUES('v_row', (SELECT row_id FROM stock_movement WHERE client = coalesce(@client, '') AND works_order = coalesce(@wo_no, '')
  AND carton_no = coalesce(@carton_no, '') AND status <> 'CLOSED' ORDER BY task_no, activity LIMIT 1));
INSERT OR REPLACE INTO _out VALUES('v_qty', (SELECT qty FROM carton WHERE client = coalesce(@client, '') AND carton_no = coalesce(@carton_no, '')));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN (SELECT value FROM _out WHERE name = 'v_qty') IS NULL THEN -1
  WHEN EXISTS(SELECT 1 FROM works_order WHERE wo_no = coalesce(@wo_no, '') AND status IN ('CLOSED', 'CANCELLED', 'COMPLETED')) THEN -3
  WHEN (SELECT value FROM _out WHERE name = 'v_row') IS NULL THEN -9
  WHEN coalesce(@pack_pallet_no, '') = '' THEN -6
  WHEN coalesce((SELECT t.qty FROM carton c JOIN stock t ON t.rec_num = c.rec_num WHERE c.client = @client AND c.carton_no = @carton_no), 0) < (SELECT value FROM _out WHERE name = 'v_qty') THEN -5
  ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT @pack_pallet_no, @client, m.warehouse_from, coalesce(m.despatch_station, ''), 'PACKED'
FROM stock_movement m WHERE m.row_id = (SELECT value FROM _out WHERE name = 'v_row') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock SET qty = qty - (SELECT value FROM _out WHERE name = 'v_qty')
WHERE rec_num = (SELECT rec_num FROM carton WHERE client = @client AND carton_no = @carton_no) AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO despatch_detail(client, pallet_no, so_no, so_line_no, wo_no, rec_num, item_no, qty, uom, serial_no)
SELECT @client, @pack_pallet_no, m.sales_order, m.so_line_no, @wo_no, c.rec_num, c.item_no, c.qty, c.uom, ''
FROM stock_movement m, carton c WHERE m.row_id = (SELECT value FROM _out WHERE name = 'v_row') AND c.client = @client AND c.carton_no = @carton_no
  AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE serial SET pallet_no = @pack_pallet_no, status = 'PICKED', amh_status = 'P', so_no = (SELECT sales_order FROM stock_movement WHERE row_id = (SELECT value FROM _out WHERE name = 'v_row'))
WHERE client = @client AND carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET pallet_no = @pack_pallet_no WHERE client = @client AND carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE so_detail SET qty_picked = coalesce(qty_picked, 0) + (SELECT value FROM _out WHERE name = 'v_qty'),
  status = CASE WHEN coalesce(qty_picked, 0) + (SELECT value FROM _out WHERE name = 'v_qty') >= qty THEN 'PICKED' ELSE 'PICKING' END
WHERE (client, so_no, line_no) = (SELECT client, sales_order, so_line_no FROM stock_movement WHERE row_id = (SELECT value FROM _out WHERE name = 'v_row'))
  AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock_movement SET qty_moved = coalesce(qty_moved, 0) + (SELECT value FROM _out WHERE name = 'v_qty'), pallet_to = @pack_pallet_no,
  status = CASE WHEN coalesce(qty_moved, 0) + (SELECT value FROM _out WHERE name = 'v_qty') >= qty THEN 'CLOSED' ELSE 'PICKING' END
WHERE row_id = (SELECT value FROM _out WHERE name = 'v_row') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE works_order SET status = CASE WHEN EXISTS(SELECT 1 FROM stock_movement m WHERE m.works_order = works_order.wo_no AND m.status <> 'CLOSED') THEN 'PICKING' ELSE 'COMPLETED' END
WHERE wo_no = @wo_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
SELECT CASE WHEN value = 0 AND EXISTS(SELECT 1 FROM works_order WHERE wo_no = @wo_no AND status = 'COMPLETED') THEN 1 ELSE value END AS sqlstatus, CASE value
  WHEN -1 THEN 'Carton ' || coalesce(@carton_no, '') || ' not found.'
  WHEN -3 THEN 'Pick order ' || coalesce(@wo_no, '') || ' is closed.'
  WHEN -9 THEN 'Carton ' || @carton_no || ' is not assigned to pick order ' || coalesce(@wo_no, '') || '.'
  WHEN -5 THEN 'Carton ' || @carton_no || ' is no longer in stock.'
  WHEN -6 THEN 'No pack pallet given.' ELSE 'Carton ' || @carton_no || ' picked.' END AS sqlmsg
FROM _out WHERE name = 'RETURN';
