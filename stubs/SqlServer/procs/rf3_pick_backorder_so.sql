-- rf3_pick_backorder_so: sets a sales order to BACKORDER: closed for now, its unpicked balance left to pick later.
-- Row sqlstatus: -1 no such order, 0 set to back order, 1 already closed or back-ordered (nothing done).
SELECT CASE WHEN h.so_no IS NULL THEN -1 WHEN h.status2 IN ('CLOSED', 'CANCELLED', 'BACKORDER') THEN 1 ELSE 0 END AS sqlstatus,
  CASE WHEN h.so_no IS NULL THEN 'Sales order ' || coalesce(@so_no, '') || ' not found.' WHEN h.status2 IN ('CLOSED', 'CANCELLED', 'BACKORDER') THEN 'Sales order ' || h.so_no || ' is ' || h.status2 || '.'
  ELSE 'Sales order ' || h.so_no || ' set to back order.' END AS sqlmsg
FROM (SELECT 1) LEFT JOIN so_header h ON h.client = coalesce(@client, '') AND h.so_no = coalesce(@so_no, '');
UPDATE so_header SET status = 'BACKORDER', status2 = 'BACKORDER' WHERE client = @client AND so_no = @so_no AND status2 NOT IN ('CLOSED', 'CANCELLED', 'BACKORDER');
