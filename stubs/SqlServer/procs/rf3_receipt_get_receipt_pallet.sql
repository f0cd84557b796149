-- rf3_receipt_get_receipt_pallet: the pallets of a receipt.
SELECT pallet_no FROM receipt_detail WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') AND coalesce(pallet_no, '') <> ''
UNION SELECT pallet_no FROM pallet WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') ORDER BY 1;
