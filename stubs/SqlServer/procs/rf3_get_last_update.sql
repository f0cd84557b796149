-- rf3_get_last_update: last change of the rows of a table for the keys (RECEIPT_ASN: client, receipt no; RECEIPT_MASTER too).
INSERT OR REPLACE INTO _out VALUES('@last_update', coalesce(CASE upper(coalesce(@tablename, ''))
  WHEN 'RECEIPT_ASN' THEN (SELECT max(last_update) FROM receipt_asn WHERE client = coalesce(@key1, '') AND receipt_no = coalesce(@key2, ''))
  WHEN 'RECEIPT_MASTER' THEN (SELECT max(last_update) FROM receipt_master WHERE client = coalesce(@key1, '') AND receipt_no = coalesce(@key2, '')) END, '1900-01-01 00:00:00'));
