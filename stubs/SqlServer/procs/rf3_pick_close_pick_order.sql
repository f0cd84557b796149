-- rf3_pick_close_pick_order: closes a works (pick) order whose tasks are all picked. Row sqlstatus: -1 not fully picked,
-- -2 no such order, 0 closed, 1 it was closed already.
SELECT CASE WHEN w.wo_no IS NULL THEN -2 WHEN w.status = 'CLOSED' THEN 1
  WHEN EXISTS(SELECT 1 FROM stock_movement m WHERE m.works_order = w.wo_no AND coalesce(m.qty_moved, 0) < m.qty) THEN -1 ELSE 0 END AS sqlstatus,
  CASE WHEN w.wo_no IS NULL THEN 'Work order ' || coalesce(@wo_no, '') || ' not found.' WHEN w.status = 'CLOSED' THEN 'Work order ' || w.wo_no || ' is already closed.'
  WHEN EXISTS(SELECT 1 FROM stock_movement m WHERE m.works_order = w.wo_no AND coalesce(m.qty_moved, 0) < m.qty) THEN 'Work order ' || w.wo_no || ' is not fully picked.'
  ELSE 'Work order ' || w.wo_no || ' closed.' END AS sqlmsg
FROM (SELECT 1) LEFT JOIN works_order w ON w.client = coalesce(@client, '') AND w.wo_no = coalesce(@wo_no, '');
UPDATE stock_movement SET status = 'CLOSED' WHERE client = @client AND works_order = @wo_no
  AND NOT EXISTS(SELECT 1 FROM stock_movement m WHERE m.works_order = @wo_no AND coalesce(m.qty_moved, 0) < m.qty);
UPDATE works_order SET status = 'CLOSED' WHERE client = @client AND wo_no = @wo_no
  AND NOT EXISTS(SELECT 1 FROM stock_movement m WHERE m.works_order = @wo_no AND coalesce(m.qty_moved, 0) < m.qty);
