-- rf3_receipt_undo_checkin_serial: un-receives one serial of an open pallet of the receipt: deletes it and takes one off its
-- stock record, receipt-detail line and the item's ASN line. Status as first row.
INSERT OR REPLACE INTO _out VALUES('rec_num', (SELECT s.rec_num FROM serial s JOIN pallet p ON p.pallet_no = s.pallet_no WHERE s.client = coalesce(@client, '')
  AND s.receipt_no = coalesce(@receipt_no, '') AND s.serial_no = coalesce(@serial_no, '') AND s.amh_status = 'M' AND p.pl_status = 'DATA ENTRY'));
UPDATE stock SET qty = max(0, qty - 1), qty_rcvd = max(0, coalesce(qty_rcvd, 0) - 1) WHERE rec_num = (SELECT value FROM _out WHERE name = 'rec_num');
UPDATE receipt_detail SET qty = max(0, qty - 1), qty_confirmed = max(0, coalesce(qty_confirmed, 0) - 1) WHERE rowid = (SELECT max(rowid) FROM receipt_detail
  WHERE client = @client AND receipt_no = @receipt_no AND rec_num = (SELECT value FROM _out WHERE name = 'rec_num') AND qty > 0);
UPDATE receipt_asn SET qty_received = max(0, qty_received - 1), last_update = datetime('now', 'localtime') WHERE rowid = (SELECT max(a.rowid) FROM receipt_asn a
  WHERE a.client = @client AND a.receipt_no = @receipt_no AND a.qty_received > 0 AND a.item_no = (SELECT item_no FROM stock WHERE rec_num = (SELECT value FROM _out WHERE name = 'rec_num')));
DELETE FROM serial WHERE client = @client AND receipt_no = @receipt_no AND serial_no = @serial_no AND amh_status = 'M' AND (SELECT value FROM _out WHERE name = 'rec_num') IS NOT NULL;
SELECT CASE WHEN value IS NULL THEN -1 ELSE 0 END AS sqlstatus, CASE WHEN value IS NULL THEN 'Serial ' || coalesce(@serial_no, '') || ' is not on an open pallet of receipt ' || coalesce(@receipt_no, '') || '.'
  ELSE 'Serial ' || @serial_no || ' removed.' END AS sqlmsg FROM _out WHERE name = 'rec_num';
