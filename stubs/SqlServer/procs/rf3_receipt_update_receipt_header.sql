-- rf3_receipt_update_receipt_header: sets a receipt's document reference number; status as first row.
UPDATE receipt_master SET receipt_ref_no = coalesce(@ref_no, ''), maker = coalesce(@operator, ''), last_update = datetime('now', 'localtime')
WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') AND status NOT IN ('CLOSED', 'CANCELLED');
SELECT CASE WHEN changes() > 0 THEN 0 ELSE -1 END AS sqlstatus,
  CASE WHEN changes() > 0 THEN 'Receipt ' || @receipt_no || ' updated.' ELSE 'Receipt ' || coalesce(@receipt_no, '') || ' not found or closed.' END AS sqlmsg;
