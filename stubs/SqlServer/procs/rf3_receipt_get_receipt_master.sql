-- rf3_receipt_get_receipt_master: without @mode the receipt header; with @mode (any value, '' included) the receipt's pallets.
SELECT receipt_ref_no, client_po_no, receipt_type, loc_assign_flag, receipt_date, asn_flag, status, warehouse, receipt_station, remarks, supplier, NULL AS pallet_no
FROM receipt_master WHERE @mode IS NULL AND client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '')
UNION ALL
SELECT NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, pallet_no FROM (
  SELECT pallet_no FROM receipt_detail WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '')
  UNION SELECT pallet_no FROM pallet WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, ''))
WHERE @mode IS NOT NULL;
