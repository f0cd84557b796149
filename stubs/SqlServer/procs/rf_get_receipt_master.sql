-- rf_get_receipt_master: a receipt header (legacy screens).
SELECT status, supplier, coalesce(receipt_date, '1900-01-01 00:00:00') AS receipt_date, client_po_no, receipt_ref_no, receipt_type
FROM receipt_master WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '');
