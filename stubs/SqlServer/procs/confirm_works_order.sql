-- confirm_works_order: confirms every open task of works order @works_order as picked at its required qty (the rest of the qty
-- leaves its stock record for the task's pack pallet, or a pallet named as the order) and closes the order.
-- Row sqlstatus: -1 no such order, -2 already closed, 0 closed; sqlmsg2 completes the message.
SELECT CASE WHEN w.wo_no IS NULL THEN -1 WHEN w.status = 'CLOSED' THEN -2 ELSE 0 END AS sqlstatus,
  CASE WHEN w.wo_no IS NULL THEN 'Works order ' || coalesce(@works_order, '') WHEN w.status = 'CLOSED' THEN 'Works order ' || w.wo_no ELSE 'Works order ' || w.wo_no || ' confirmed and closed.' END AS sqlmsg,
  CASE WHEN w.wo_no IS NULL THEN ' not found.' WHEN w.status = 'CLOSED' THEN ' is already closed.' ELSE '' END AS sqlmsg2
FROM (SELECT 1) LEFT JOIN works_order w ON w.wo_no = coalesce(@works_order, '');
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT DISTINCT coalesce(nullif(m.pallet_to, ''), m.works_order), m.client, m.warehouse_from, coalesce(m.despatch_station, ''), 'PACKED' FROM stock_movement m JOIN works_order w ON w.wo_no = m.works_order
WHERE m.works_order = @works_order AND w.status <> 'CLOSED' AND m.status <> 'CLOSED' AND coalesce(m.qty_moved, 0) < m.qty;
INSERT INTO despatch_detail(client, pallet_no, so_no, so_line_no, wo_no, rec_num, item_no, qty, uom, serial_no)
SELECT m.client, coalesce(nullif(m.pallet_to, ''), m.works_order), m.sales_order, m.so_line_no, m.works_order, m.rec_num, m.item_no, m.qty - coalesce(m.qty_moved, 0), m.uom, ''
FROM stock_movement m JOIN works_order w ON w.wo_no = m.works_order WHERE m.works_order = @works_order AND w.status <> 'CLOSED' AND m.status <> 'CLOSED' AND coalesce(m.qty_moved, 0) < m.qty;
UPDATE stock SET qty = max(qty - (SELECT sum(m.qty - coalesce(m.qty_moved, 0)) FROM stock_movement m WHERE m.works_order = @works_order AND m.rec_num = stock.rec_num
  AND m.status <> 'CLOSED' AND coalesce(m.qty_moved, 0) < m.qty), 0)
WHERE rec_num IN (SELECT m.rec_num FROM stock_movement m JOIN works_order w ON w.wo_no = m.works_order WHERE m.works_order = @works_order AND w.status <> 'CLOSED'
  AND m.status <> 'CLOSED' AND coalesce(m.qty_moved, 0) < m.qty);
UPDATE so_detail SET qty_picked = coalesce(qty_picked, 0) + (SELECT sum(m.qty - coalesce(m.qty_moved, 0)) FROM stock_movement m WHERE m.works_order = @works_order
  AND m.client = so_detail.client AND m.sales_order = so_detail.so_no AND m.so_line_no = so_detail.line_no AND m.status <> 'CLOSED' AND coalesce(m.qty_moved, 0) < m.qty), status = 'PICKED'
WHERE EXISTS(SELECT 1 FROM stock_movement m JOIN works_order w ON w.wo_no = m.works_order WHERE m.works_order = @works_order AND w.status <> 'CLOSED' AND m.client = so_detail.client
  AND m.sales_order = so_detail.so_no AND m.so_line_no = so_detail.line_no AND m.status <> 'CLOSED' AND coalesce(m.qty_moved, 0) < m.qty);
UPDATE stock_movement SET qty_moved = qty, status = 'CLOSED'
WHERE works_order = @works_order AND status <> 'CLOSED' AND EXISTS(SELECT 1 FROM works_order w WHERE w.wo_no = @works_order AND w.status <> 'CLOSED');
UPDATE works_order SET status = 'CLOSED', maker = coalesce(@maker, maker) WHERE wo_no = @works_order;
