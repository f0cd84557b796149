-- rf3_receipt_get_open_receipts: a client's receipts not closed or cancelled whose number starts with the typed text,
-- of one receipt type (blank: any).
SELECT receipt_no, client_po_no, receipt_ref_no, status, receipt_type, warehouse, receipt_station, receipt_date, supplier, asn_flag
FROM receipt_master WHERE client = coalesce(@client, '') AND receipt_no LIKE coalesce(@receipt_no, '') || '%'
  AND (coalesce(@receipt_type, '') = '' OR receipt_type = @receipt_type) AND status NOT IN ('CLOSED', 'CANCELLED')
ORDER BY receipt_no;
