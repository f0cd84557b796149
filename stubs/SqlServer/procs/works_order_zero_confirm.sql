-- works_order_zero_confirm: closes works order @works_order confirming every open task with nothing more picked.
-- Row sqlstatus: -1 no such order, -2 already closed, 0 closed; sqlmsg2 completes the message.
SELECT CASE WHEN w.wo_no IS NULL THEN -1 WHEN w.status = 'CLOSED' THEN -2 ELSE 0 END AS sqlstatus,
  CASE WHEN w.wo_no IS NULL THEN 'Works order ' || coalesce(@works_order, '') WHEN w.status = 'CLOSED' THEN 'Works order ' || w.wo_no ELSE 'Works order ' || w.wo_no || ' closed with zero qtys.' END AS sqlmsg,
  CASE WHEN w.wo_no IS NULL THEN ' not found.' WHEN w.status = 'CLOSED' THEN ' is already closed.' ELSE '' END AS sqlmsg2
FROM (SELECT 1) LEFT JOIN works_order w ON w.wo_no = coalesce(@works_order, '');
UPDATE stock_movement SET status = 'CLOSED' WHERE works_order = @works_order;
UPDATE works_order SET status = 'CLOSED', maker = coalesce(@maker, maker) WHERE wo_no = @works_order;
