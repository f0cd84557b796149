-- rf3_receipt_undo_checkin_pallet: reopens a checked-in (not yet put away) pallet of the receipt: back to DATA ENTRY, its
-- putaway location released. Status as first row.
UPDATE pallet SET pl_status = 'DATA ENTRY', assigned_putaway_location = '' WHERE pallet_no = coalesce(@pallet_no, '') AND client = coalesce(@client, '')
  AND receipt_no = coalesce(@receipt_no, '') AND pl_status = 'CHECK IN'
  AND EXISTS(SELECT 1 FROM receipt_master r WHERE r.client = pallet.client AND r.receipt_no = pallet.receipt_no AND r.status NOT IN ('CLOSED', 'CANCELLED'));
SELECT CASE WHEN changes() > 0 THEN 0 ELSE -1 END AS sqlstatus, CASE WHEN changes() > 0 THEN 'Check-in of pallet ' || @pallet_no || ' undone.'
  ELSE 'Pallet ' || coalesce(@pallet_no, '') || ' is not a checked-in pallet of open receipt ' || coalesce(@receipt_no, '') || '.' END AS sqlmsg;
