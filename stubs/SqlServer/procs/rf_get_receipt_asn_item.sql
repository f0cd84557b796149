-- rf_get_receipt_asn_item: the ASN lines of a receipt (legacy screens).
SELECT line_no, item_no, qty_requested AS qty, coalesce(qty_received, 0) AS qty_received, uom, batch_no AS batch FROM receipt_asn
WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') ORDER BY line_no;
