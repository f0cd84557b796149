-- rf3_pick_pick_alternate_pallet: picks a whole storage pallet not assigned to the works (pick) order in place of an allocated
-- one: against the first open task whose item the pallet holds (-17 when none). Otherwise as rf3_pick_pick_pallet.
INSERT OR REPLACE INTO _out VALUES('v_row', (SELECT m.row_id FROM stock_movement m WHERE m.client = coalesce(@client, '') AND m.works_order = coalesce(@wo_no, '')
  AND m.status <> 'CLOSED' AND EXISTS(SELECT 1 FROM stock t WHERE t.client = m.client AND t.pallet_no = coalesce(@pallet_no, '') AND t.item_no = m.item_no AND t.qty > 0)
  ORDER BY m.task_no, m.activity LIMIT 1));
INSERT OR REPLACE INTO _out VALUES('v_qty', (SELECT sum(t.qty) FROM stock t JOIN stock_movement m ON m.row_id = (SELECT value FROM _out WHERE name = 'v_row')
  WHERE t.client = m.client AND t.pallet_no = coalesce(@pallet_no, '') AND t.item_no = m.item_no AND t.qty > 0));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = coalesce(@pallet_no, '') AND client = coalesce(@client, '')) THEN -1
  WHEN EXISTS(SELECT 1 FROM works_order WHERE wo_no = coalesce(@wo_no, '') AND status IN ('CLOSED', 'CANCELLED', 'COMPLETED')) THEN -3
  WHEN (SELECT value FROM _out WHERE name = 'v_row') IS NULL THEN -17
  WHEN coalesce(@pack_pallet_no, '') = '' THEN -6
  WHEN coalesce((SELECT value FROM _out WHERE name = 'v_qty'), 0) <= 0 THEN -5
  ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT @pack_pallet_no, @client, m.warehouse_from, coalesce(m.despatch_station, ''), 'PACKED'
FROM stock_movement m WHERE m.row_id = (SELECT value FROM _out WHERE name = 'v_row') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO despatch_detail(client, pallet_no, so_no, so_line_no, wo_no, rec_num, item_no, qty, uom, serial_no)
SELECT @client, @pack_pallet_no, m.sales_order, m.so_line_no, @wo_no, t.rec_num, t.item_no, t.qty, t.uom, ''
FROM stock_movement m JOIN stock t ON t.client = m.client AND t.pallet_no = @pallet_no AND t.item_no = m.item_no AND t.qty > 0
WHERE m.row_id = (SELECT value FROM _out WHERE name = 'v_row') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE serial SET pallet_no = @pack_pallet_no, status = 'PICKED', amh_status = 'P', so_no = (SELECT sales_order FROM stock_movement WHERE row_id = (SELECT value FROM _out WHERE name = 'v_row'))
WHERE client = @client AND pallet_no = @pallet_no AND item_no = (SELECT item_no FROM stock_movement WHERE row_id = (SELECT value FROM _out WHERE name = 'v_row'))
  AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock SET qty = 0 WHERE client = @client AND pallet_no = @pallet_no AND item_no = (SELECT item_no FROM stock_movement WHERE row_id = (SELECT value FROM _out WHERE name = 'v_row'))
  AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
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
  WHEN -1 THEN 'Pallet ' || coalesce(@pallet_no, '') || ' not found.'
  WHEN -3 THEN 'Pick order ' || coalesce(@wo_no, '') || ' is closed.'
  WHEN -17 THEN 'Pallet ' || @pallet_no || ' holds nothing open on pick order ' || coalesce(@wo_no, '') || '.'
  WHEN -5 THEN 'Pallet ' || @pallet_no || ' holds no stock for the order.'
  WHEN -6 THEN 'No pack pallet given.' ELSE 'Pallet ' || @pallet_no || ' picked.' END AS sqlmsg
FROM _out WHERE name = 'RETURN';
