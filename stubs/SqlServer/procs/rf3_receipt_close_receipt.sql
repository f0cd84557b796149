-- rf3_receipt_close_receipt: closes a receipt; refused while one of its pallets is still open (DATA ENTRY).
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CASE
  WHEN NOT EXISTS(SELECT 1 FROM receipt_master WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '')) THEN '-1'
  WHEN EXISTS(SELECT 1 FROM receipt_master WHERE client = @client AND receipt_no = @receipt_no AND status IN ('CLOSED', 'CANCELLED')) THEN '-2'
  WHEN EXISTS(SELECT 1 FROM pallet WHERE client = @client AND receipt_no = @receipt_no AND pl_status = 'DATA ENTRY') THEN '-3'
  ELSE '0' END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = '@sqlstatus')
  WHEN '0' THEN 'Receipt ' || @receipt_no || ' closed.' WHEN '-1' THEN 'Receipt ' || coalesce(@receipt_no, '') || ' not found.'
  WHEN '-2' THEN 'Receipt ' || @receipt_no || ' is already closed or cancelled.' ELSE 'There are pallets pending check-in on receipt ' || @receipt_no || '.' END);
UPDATE receipt_master SET status = 'CLOSED', maker = coalesce(@operator, ''), last_update = datetime('now', 'localtime')
WHERE client = @client AND receipt_no = @receipt_no AND (SELECT value FROM _out WHERE name = '@sqlstatus') = '0';
