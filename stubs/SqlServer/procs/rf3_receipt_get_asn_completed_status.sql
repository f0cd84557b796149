-- rf3_receipt_get_asn_completed_status: @status 1 when every ASN line of the receipt is fully received, else 0.
INSERT OR REPLACE INTO _out VALUES('@status', CASE WHEN EXISTS(SELECT 1 FROM receipt_asn WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, ''))
  AND NOT EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND coalesce(qty_received, 0) < qty_requested) THEN 1 ELSE 0 END);
