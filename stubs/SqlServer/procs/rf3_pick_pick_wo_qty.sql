-- rf3_pick_pick_wo_qty: picks @pick_qty for one task/activity of a works (pick) order from pallet @pallet_no_from (blank: the
-- task's pallet) onto pack pallet @pallet_no_to; the task's moved qty and its sales order line's picked qty go up.
-- RETURN: <0 error, 0 picked, 1 every task of the order is now picked (order COMPLETED).
INSERT OR REPLACE INTO _out VALUES('v_row', (SELECT row_id FROM stock_movement WHERE client = coalesce(@client, '') AND works_order = coalesce(@wo_no, '')
  AND task_no = coalesce(@task_no, 0) AND activity = coalesce(@activity_no, 0)));
INSERT OR REPLACE INTO _out VALUES('v_qty', CAST(coalesce(@pick_qty, '0') AS REAL));
INSERT OR REPLACE INTO _out VALUES('v_rec', (SELECT t.rec_num FROM stock_movement m JOIN stock t ON t.client = m.client AND t.item_no = m.item_no
  AND t.pallet_no = coalesce(nullif(@pallet_no_from, ''), m.pallet_from) AND t.qty > 0 AND (coalesce(@grade, '') = '' OR t.grade = @grade)
  WHERE m.row_id = (SELECT value FROM _out WHERE name = 'v_row') ORDER BY t.rec_num = m.rec_num DESC, t.qty >= (SELECT value FROM _out WHERE name = 'v_qty') DESC, t.rec_num LIMIT 1));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN (SELECT value FROM _out WHERE name = 'v_row') IS NULL THEN -1
  WHEN EXISTS(SELECT 1 FROM works_order WHERE wo_no = @wo_no AND status IN ('CLOSED', 'CANCELLED', 'COMPLETED')) THEN -2
  WHEN (SELECT value FROM _out WHERE name = 'v_qty') <= 0 THEN -4
  WHEN coalesce(@pallet_no_to, '') = '' THEN -6
  WHEN coalesce((SELECT qty FROM stock WHERE rec_num = (SELECT value FROM _out WHERE name = 'v_rec')), 0) < (SELECT value FROM _out WHERE name = 'v_qty') THEN -5
  ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT @pallet_no_to, @client, m.warehouse_from, coalesce(nullif(@despatch_station, ''), m.despatch_station, ''), 'PACKED'
FROM stock_movement m WHERE m.row_id = (SELECT value FROM _out WHERE name = 'v_row') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock SET qty = qty - (SELECT value FROM _out WHERE name = 'v_qty')
WHERE rec_num = (SELECT value FROM _out WHERE name = 'v_rec') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO despatch_detail(client, pallet_no, so_no, so_line_no, wo_no, rec_num, item_no, qty, uom, serial_no)
SELECT @client, @pallet_no_to, m.sales_order, m.so_line_no, @wo_no, (SELECT value FROM _out WHERE name = 'v_rec'), m.item_no, (SELECT value FROM _out WHERE name = 'v_qty'), m.uom, ''
FROM stock_movement m WHERE m.row_id = (SELECT value FROM _out WHERE name = 'v_row') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE so_detail SET qty_picked = coalesce(qty_picked, 0) + (SELECT value FROM _out WHERE name = 'v_qty'),
  status = CASE WHEN coalesce(qty_picked, 0) + (SELECT value FROM _out WHERE name = 'v_qty') >= qty THEN 'PICKED' ELSE 'PICKING' END
WHERE (client, so_no, line_no) = (SELECT client, sales_order, so_line_no FROM stock_movement WHERE row_id = (SELECT value FROM _out WHERE name = 'v_row'))
  AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock_movement SET qty_moved = coalesce(qty_moved, 0) + (SELECT value FROM _out WHERE name = 'v_qty'), pallet_to = @pallet_no_to,
  status = CASE WHEN coalesce(qty_moved, 0) + (SELECT value FROM _out WHERE name = 'v_qty') >= qty THEN 'CLOSED' ELSE 'PICKING' END
WHERE row_id = (SELECT value FROM _out WHERE name = 'v_row') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE works_order SET status = CASE WHEN EXISTS(SELECT 1 FROM stock_movement m WHERE m.works_order = works_order.wo_no AND m.status <> 'CLOSED') THEN 'PICKING' ELSE 'COMPLETED' END
WHERE wo_no = @wo_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0
  AND EXISTS(SELECT 1 FROM works_order WHERE wo_no = @wo_no AND status = 'COMPLETED') THEN 1 ELSE (SELECT value FROM _out WHERE name = 'RETURN') END);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN')
  WHEN -1 THEN 'Task ' || coalesce(@task_no, '') || '/' || coalesce(@activity_no, '') || ' of pick order ' || coalesce(@wo_no, '') || ' not found.'
  WHEN -2 THEN 'Pick order ' || @wo_no || ' is closed.'
  WHEN -4 THEN 'Pick qty must be more than zero.'
  WHEN -5 THEN 'Not enough stock on pallet ' || coalesce(@pallet_no_from, '') || '.'
  WHEN -6 THEN 'No pack pallet given.'
  WHEN 1 THEN 'Pick order ' || @wo_no || ' completed.' ELSE 'Picked OK.' END);
