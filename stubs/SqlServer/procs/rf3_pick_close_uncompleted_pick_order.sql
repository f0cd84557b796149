-- rf3_pick_close_uncompleted_pick_order: closes a works (pick) order and all its tasks, picked or not. Row sqlstatus: -2 no such order, 0 closed.
SELECT CASE WHEN w.wo_no IS NULL THEN -2 ELSE 0 END AS sqlstatus,
  CASE WHEN w.wo_no IS NULL THEN 'Work order ' || coalesce(@wo_no, '') || ' not found.' ELSE 'Work order ' || w.wo_no || ' closed.' END AS sqlmsg
FROM (SELECT 1) LEFT JOIN works_order w ON w.client = coalesce(@client, '') AND w.wo_no = coalesce(@wo_no, '');
UPDATE stock_movement SET status = 'CLOSED' WHERE client = @client AND works_order = @wo_no;
UPDATE works_order SET status = 'CLOSED' WHERE client = @client AND wo_no = @wo_no;
