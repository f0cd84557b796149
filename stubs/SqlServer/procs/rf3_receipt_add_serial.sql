-- rf3_receipt_add_serial: records one received serial of an item against receipt line, pallet, carton and stock record.
-- RETURN -1 serial blank, -2 serial already in stock for the client, -3 receipt not open; message as first row.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN coalesce(@serial_no, '') = '' THEN -1
  WHEN EXISTS(SELECT 1 FROM serial WHERE client = coalesce(@client, '') AND serial_no = @serial_no AND amh_status = 'M') THEN -2
  WHEN NOT EXISTS(SELECT 1 FROM receipt_master WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') AND status IN ('DATA ENTRY', 'WAITING')) THEN -3
  ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN 0 THEN 'Serial ' || @serial_no || ' received.'
  WHEN -1 THEN 'Serial No must be specified.' WHEN -2 THEN 'Serial ' || @serial_no || ' is already in stock.' ELSE 'Receipt ' || coalesce(@receipt_no, '') || ' is not open for receiving.' END);
INSERT INTO serial(client, serial_no, item_no, rec_num, pallet_no, carton_no, status, receipt_no, receipt_date, warehouse, location, amh_status, receipt_line_no, pallet_no_receipt, carton_no_receipt)
SELECT @client, @serial_no, coalesce(@item_no, ''), coalesce(@rec_num, 0), coalesce(@pallet_no, ''), coalesce(@carton_no, ''), 'IN STOCK', @receipt_no, datetime('now', 'localtime'),
  coalesce((SELECT warehouse FROM pallet WHERE pallet_no = @pallet_no), r.warehouse), coalesce((SELECT location FROM pallet WHERE pallet_no = @pallet_no), r.receipt_station), 'M',
  coalesce(@receipt_line_no, 0), coalesce(@pallet_no, ''), coalesce(@carton_no, '')
FROM receipt_master r WHERE r.client = @client AND r.receipt_no = @receipt_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
SELECT value AS sqlmsg FROM _out WHERE name = '@sqlmsg';
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
