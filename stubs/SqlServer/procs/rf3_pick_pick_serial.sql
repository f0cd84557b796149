-- rf3_pick_pick_serial: picks one in-stock serial assigned to a task of a works (pick) order (the task's stock record or
-- source pallet holds it) onto pack pallet @pack_pallet_no: one of its stock record's qty and the serial itself, out of its
-- carton. Row sqlstatus: -9 the serial is not assigned to the order, <0 other error, 0 picked, 1 every task is now picked.
INSERT OR REPLACE INTO _out VALUES('v_serial', (SELECT rowid FROM serial WHERE client = coalesce(@client, '') AND serial_no = coalesce(@serial_no, '') AND amh_status = 'M'));
INSERT OR REPLACE INTO _out VALUES('v_row', (SELECT m.row_id FROM stock_movement m JOIN serial s ON s.rowid = (SELECT value FROM _out WHERE name = 'v_serial')
  WHERE m.client = s.client AND m.works_order = coalesce(@wo_no, '') AND m.item_no = s.item_no AND (m.rec_num = s.rec_num OR m.pallet_from = s.pallet_no)
  AND m.status <> 'CLOSED' ORDER BY m.task_no, m.activity LIMIT 1));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN (SELECT value FROM _out WHERE name = 'v_serial') IS NULL THEN -1
  WHEN EXISTS(SELECT 1 FROM works_order WHERE wo_no = coalesce(@wo_no, '') AND status IN ('CLOSED', 'CANCELLED', 'COMPLETED')) THEN -3
  WHEN (SELECT value FROM _out WHERE name = 'v_row') IS NULL THEN -9
  WHEN coalesce(@pack_pallet_no, '') = '' THEN -6
  WHEN coalesce((SELECT t.qty FROM serial s JOIN stock t ON t.rec_num = s.rec_num WHERE s.rowid = (SELECT value FROM _out WHERE name = 'v_serial')), 0) < 1 THEN -5
  ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT @pack_pallet_no, @client, m.warehouse_from, coalesce(m.despatch_station, ''), 'PACKED'
FROM stock_movement m WHERE m.row_id = (SELECT value FROM _out WHERE name = 'v_row') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO despatch_detail(client, pallet_no, so_no, so_line_no, wo_no, rec_num, item_no, qty, uom, serial_no)
SELECT @client, @pack_pallet_no, m.sales_order, m.so_line_no, @wo_no, s.rec_num, s.item_no, 1, t.uom, s.serial_no
FROM stock_movement m, serial s JOIN stock t ON t.rec_num = s.rec_num
WHERE m.row_id = (SELECT value FROM _out WHERE name = 'v_row') AND s.rowid = (SELECT value FROM _out WHERE name = 'v_serial')
  AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock SET qty = qty - 1 WHERE rec_num = (SELECT rec_num FROM serial WHERE rowid = (SELECT value FROM _out WHERE name = 'v_serial'))
  AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET qty = qty - 1 WHERE client = @client AND carton_no = (SELECT carton_no FROM serial WHERE rowid = (SELECT value FROM _out WHERE name = 'v_serial'))
  AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE serial SET pallet_no = @pack_pallet_no, carton_no = '', status = 'PICKED', amh_status = 'P',
  so_no = (SELECT sales_order FROM stock_movement WHERE row_id = (SELECT value FROM _out WHERE name = 'v_row'))
WHERE rowid = (SELECT value FROM _out WHERE name = 'v_serial') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE so_detail SET qty_picked = coalesce(qty_picked, 0) + 1, status = CASE WHEN coalesce(qty_picked, 0) + 1 >= qty THEN 'PICKED' ELSE 'PICKING' END
WHERE (client, so_no, line_no) = (SELECT client, sales_order, so_line_no FROM stock_movement WHERE row_id = (SELECT value FROM _out WHERE name = 'v_row'))
  AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock_movement SET qty_moved = coalesce(qty_moved, 0) + 1, pallet_to = @pack_pallet_no,
  status = CASE WHEN coalesce(qty_moved, 0) + 1 >= qty THEN 'CLOSED' ELSE 'PICKING' END
WHERE row_id = (SELECT value FROM _out WHERE name = 'v_row') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE works_order SET status = CASE WHEN EXISTS(SELECT 1 FROM stock_movement m WHERE m.works_order = works_order.wo_no AND m.status <> 'CLOSED') THEN 'PICKING' ELSE 'COMPLETED' END
WHERE wo_no = @wo_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
SELECT CASE WHEN value = 0 AND EXISTS(SELECT 1 FROM works_order WHERE wo_no = @wo_no AND status = 'COMPLETED') THEN 1 ELSE value END AS sqlstatus, CASE value
  WHEN -1 THEN 'Serial ' || coalesce(@serial_no, '') || ' not found in stock.'
  WHEN -3 THEN 'Pick order ' || coalesce(@wo_no, '') || ' is closed.'
  WHEN -9 THEN 'Serial ' || @serial_no || ' is not assigned to pick order ' || coalesce(@wo_no, '') || '.'
  WHEN -5 THEN 'Serial ' || @serial_no || ' is no longer in stock.'
  WHEN -6 THEN 'No pack pallet given.' ELSE 'Serial ' || @serial_no || ' picked.' END AS sqlmsg
FROM _out WHERE name = 'RETURN';
