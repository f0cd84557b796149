-- rf3_query_product_serial_asn: the item a serial (in the carton, when one is given) or, with a blank serial, a carton is
-- expected as on a receipt ASN.
SELECT item_no FROM (SELECT item_no, 1 AS k FROM serial_asn WHERE client = coalesce(@client, '') AND coalesce(@serial_no, '') <> '' AND serial_no = @serial_no
    AND (coalesce(@carton_no, '') = '' OR carton_no = @carton_no)
  UNION ALL SELECT item_no, 2 FROM serial_asn WHERE client = coalesce(@client, '') AND coalesce(@serial_no, '') = '' AND carton_no = coalesce(@carton_no, '')
  UNION ALL SELECT item_no, 3 FROM carton_asn WHERE client = coalesce(@client, '') AND coalesce(@serial_no, '') = '' AND carton_no = coalesce(@carton_no, ''))
ORDER BY k LIMIT 1;
