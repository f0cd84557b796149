-- rf3_get_carton_nos: a client's cartons starting with @carton_pattern. @mode CS: serial cartons; PL: cartons holding stock
-- lines; ASN: cartons expected on receipt ASNs.
SELECT carton_no, pallet_no, item_no, qty, uom, location FROM (
  SELECT s.carton_no, s.pallet_no, s.item_no, count(*) AS qty, '' AS uom, s.location, 'CS' AS mode FROM serial s
  WHERE s.client = coalesce(@client, '') AND coalesce(s.carton_no, '') <> '' AND s.amh_status = 'M' GROUP BY s.carton_no, s.pallet_no, s.item_no, s.location
  UNION ALL
  SELECT t.carton_no, t.pallet_no, t.item_no, sum(t.qty), t.uom, t.location, 'PL' FROM stock t
  WHERE t.client = coalesce(@client, '') AND coalesce(t.carton_no, '') <> '' AND t.qty > 0 GROUP BY t.carton_no, t.pallet_no, t.item_no, t.uom, t.location
  UNION ALL
  SELECT a.carton_no, a.pallet_no, a.item_no, a.qty, a.uom, '', 'ASN' FROM carton_asn a WHERE a.client = coalesce(@client, ''))
WHERE mode = upper(coalesce(@mode, '')) AND carton_no LIKE coalesce(@carton_pattern, '') || '%' ORDER BY carton_no;
