-- rf3_pick_close_so: closes a sales order and its lines, picked in full or not. Row sqlstatus: -1 no such order, 0 closed, 1 already closed.
SELECT CASE WHEN h.so_no IS NULL THEN -1 WHEN h.status2 IN ('CLOSED', 'CANCELLED') THEN 1 ELSE 0 END AS sqlstatus,
  CASE WHEN h.so_no IS NULL THEN 'Sales order ' || coalesce(@so_no, '') || ' not found.' WHEN h.status2 IN ('CLOSED', 'CANCELLED') THEN 'Sales order ' || h.so_no || ' is already ' || h.status2 || '.'
  ELSE 'Sales order ' || h.so_no || ' closed.' END AS sqlmsg
FROM (SELECT 1) LEFT JOIN so_header h ON h.client = coalesce(@client, '') AND h.so_no = coalesce(@so_no, '');
UPDATE so_detail SET status = 'CLOSED' WHERE client = @client AND so_no = @so_no;
UPDATE so_header SET status = 'CLOSED', status2 = 'CLOSED' WHERE client = @client AND so_no = @so_no AND status2 NOT IN ('CLOSED', 'CANCELLED');
