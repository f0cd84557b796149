-- rf3_query_carton: carton facts by @mode, one result set (columns a mode does not fill are NULL).
-- LOCATION: where the carton is; ITEM: its item; ITEM_STD: its stock lines; SERIAL / SERIAL_ASN: serials in it /
-- expected in it (an inner carton's ASN serials count under its outer carton once packed), SERIAL_DESPATCH: serials it holds
-- on the despatch side (picked / packed in it, or despatched in it), SERIAL_COUNT / SERIAL_ASN_COUNT
-- their counts; INNER_CARTON: the cartons packed into an outer carton; OUTER_CARTON: the outer carton a carton is packed in; SERIAL_HISTORY_COUNT: the serials despatched in it; CARTON_ASN: the ASN carton with the stock record it was
-- checked in to (rec_num, 0 if not yet) and that record's qty (qty_rec_num).
SELECT * FROM (SELECT warehouse AS warehouse, location AS location, pallet_no AS pallet_no, NULL AS client, NULL AS item_no, NULL AS item_description, NULL AS uom, NULL AS grade, NULL AS batch_no, NULL AS lot_no, NULL AS rec_num, NULL AS custom_lot_no, NULL AS item_size, NULL AS item_color, NULL AS item_class, NULL AS qty, NULL AS qty_booked, NULL AS qty_rcvd, NULL AS expiry_date, NULL AS mfg_date, NULL AS serial_no, NULL AS serial_count, NULL AS serial_asn_count, NULL AS qty_rec_num, NULL AS inner_carton_no, NULL AS outer_carton_no, NULL AS serial_history_count
  FROM (SELECT warehouse, location, pallet_no, 1 AS k FROM stock WHERE client = coalesce(@client, '') AND carton_no = coalesce(@carton_no, '') AND qty > 0 UNION ALL SELECT warehouse, location, pallet_no, 2 FROM serial WHERE client = coalesce(@client, '') AND carton_no = coalesce(@carton_no, '') AND amh_status = 'M')
  WHERE upper(coalesce(@mode, '')) = 'LOCATION' AND 1 ORDER BY k LIMIT 1)
UNION ALL
SELECT * FROM (SELECT NULL AS warehouse, NULL AS location, NULL AS pallet_no, NULL AS client, t.item_no AS item_no, coalesce(p.item_description, '') AS item_description, t.uom AS uom, t.grade AS grade, t.batch_no AS batch_no, t.lot_no AS lot_no, t.rec_num AS rec_num, t.custom_lot_no AS custom_lot_no, t.item_size AS item_size, t.item_color AS item_color, t.item_class AS item_class, NULL AS qty, NULL AS qty_booked, NULL AS qty_rcvd, NULL AS expiry_date, NULL AS mfg_date, NULL AS serial_no, NULL AS serial_count, NULL AS serial_asn_count, NULL AS qty_rec_num, NULL AS inner_carton_no, NULL AS outer_carton_no, NULL AS serial_history_count
  FROM stock t LEFT JOIN product p ON p.client = t.client AND p.item_no = t.item_no
  WHERE upper(coalesce(@mode, '')) = 'ITEM' AND t.client = coalesce(@client, '') AND t.carton_no = coalesce(@carton_no, '') ORDER BY t.qty > 0 DESC, t.rec_num LIMIT 1)
UNION ALL
SELECT * FROM (SELECT NULL AS warehouse, NULL AS location, NULL AS pallet_no, t.client AS client, t.item_no AS item_no, coalesce(p.item_description, '') AS item_description, t.uom AS uom, t.grade AS grade, t.batch_no AS batch_no, t.lot_no AS lot_no, t.rec_num AS rec_num, t.custom_lot_no AS custom_lot_no, t.item_size AS item_size, t.item_color AS item_color, t.item_class AS item_class, t.qty AS qty, t.qty_booked AS qty_booked, t.qty_rcvd AS qty_rcvd, t.expiry_date AS expiry_date, t.mfg_date AS mfg_date, NULL AS serial_no, NULL AS serial_count, NULL AS serial_asn_count, NULL AS qty_rec_num, NULL AS inner_carton_no, NULL AS outer_carton_no, NULL AS serial_history_count
  FROM stock t LEFT JOIN product p ON p.client = t.client AND p.item_no = t.item_no
  WHERE upper(coalesce(@mode, '')) = 'ITEM_STD' AND t.client = coalesce(@client, '') AND t.carton_no = coalesce(@carton_no, '') AND t.qty > 0 ORDER BY t.rec_num)
UNION ALL
SELECT * FROM (SELECT NULL AS warehouse, NULL AS location, NULL AS pallet_no, NULL AS client, item_no AS item_no, NULL AS item_description, NULL AS uom, NULL AS grade, NULL AS batch_no, NULL AS lot_no, NULL AS rec_num, NULL AS custom_lot_no, NULL AS item_size, NULL AS item_color, NULL AS item_class, NULL AS qty, NULL AS qty_booked, NULL AS qty_rcvd, NULL AS expiry_date, NULL AS mfg_date, serial_no AS serial_no, NULL AS serial_count, NULL AS serial_asn_count, NULL AS qty_rec_num, NULL AS inner_carton_no, NULL AS outer_carton_no, NULL AS serial_history_count
  FROM serial
  WHERE upper(coalesce(@mode, '')) = 'SERIAL' AND client = coalesce(@client, '') AND carton_no = coalesce(@carton_no, '') AND amh_status = 'M' ORDER BY serial_no)
UNION ALL
SELECT * FROM (SELECT NULL AS warehouse, NULL AS location, NULL AS pallet_no, NULL AS client, item_no AS item_no, NULL AS item_description, NULL AS uom, NULL AS grade, NULL AS batch_no, NULL AS lot_no, NULL AS rec_num, NULL AS custom_lot_no, NULL AS item_size, NULL AS item_color, NULL AS item_class, NULL AS qty, NULL AS qty_booked, NULL AS qty_rcvd, NULL AS expiry_date, NULL AS mfg_date, serial_no AS serial_no, NULL AS serial_count, NULL AS serial_asn_count, NULL AS qty_rec_num, NULL AS inner_carton_no, NULL AS outer_carton_no, NULL AS serial_history_count
  FROM serial
  WHERE upper(coalesce(@mode, '')) = 'SERIAL_DESPATCH' AND client = coalesce(@client, '') AND coalesce(@carton_no, '') <> ''
    AND (amh_status = 'P' AND carton_no = @carton_no OR amh_status = 'D' AND carton_no_despatch = @carton_no) ORDER BY serial_no)
UNION ALL
SELECT * FROM (SELECT NULL AS warehouse, NULL AS location, NULL AS pallet_no, NULL AS client, a.item_no AS item_no, NULL AS item_description, NULL AS uom, NULL AS grade, NULL AS batch_no, NULL AS lot_no, NULL AS rec_num, NULL AS custom_lot_no, NULL AS item_size, NULL AS item_color, NULL AS item_class, NULL AS qty, NULL AS qty_booked, NULL AS qty_rcvd, NULL AS expiry_date, NULL AS mfg_date, a.serial_no AS serial_no, NULL AS serial_count, NULL AS serial_asn_count, NULL AS qty_rec_num, NULL AS inner_carton_no, NULL AS outer_carton_no, NULL AS serial_history_count
  FROM serial_asn a LEFT JOIN carton c ON c.carton_no = a.carton_no
  WHERE upper(coalesce(@mode, '')) = 'SERIAL_ASN' AND a.client = coalesce(@client, '') AND coalesce(nullif(c.outer_carton_no, ''), a.carton_no) = coalesce(@carton_no, '') ORDER BY a.serial_no)
UNION ALL
SELECT * FROM (SELECT NULL AS warehouse, NULL AS location, NULL AS pallet_no, NULL AS client, NULL AS item_no, NULL AS item_description, NULL AS uom, NULL AS grade, NULL AS batch_no, NULL AS lot_no, NULL AS rec_num, NULL AS custom_lot_no, NULL AS item_size, NULL AS item_color, NULL AS item_class, NULL AS qty, NULL AS qty_booked, NULL AS qty_rcvd, NULL AS expiry_date, NULL AS mfg_date, NULL AS serial_no, count(*) AS serial_count, NULL AS serial_asn_count, NULL AS qty_rec_num, NULL AS inner_carton_no, NULL AS outer_carton_no, NULL AS serial_history_count
  FROM serial
  WHERE client = coalesce(@client, '') AND carton_no = coalesce(@carton_no, '') AND amh_status = 'M' HAVING upper(coalesce(@mode, '')) = 'SERIAL_COUNT')
UNION ALL
SELECT * FROM (SELECT NULL AS warehouse, NULL AS location, NULL AS pallet_no, NULL AS client, NULL AS item_no, NULL AS item_description, NULL AS uom, NULL AS grade, NULL AS batch_no, NULL AS lot_no, NULL AS rec_num, NULL AS custom_lot_no, NULL AS item_size, NULL AS item_color, NULL AS item_class, NULL AS qty, NULL AS qty_booked, NULL AS qty_rcvd, NULL AS expiry_date, NULL AS mfg_date, NULL AS serial_no, NULL AS serial_count, count(*) AS serial_asn_count, NULL AS qty_rec_num, NULL AS inner_carton_no, NULL AS outer_carton_no, NULL AS serial_history_count
  FROM serial_asn a LEFT JOIN carton c ON c.carton_no = a.carton_no
  WHERE a.client = coalesce(@client, '') AND coalesce(nullif(c.outer_carton_no, ''), a.carton_no) = coalesce(@carton_no, '') HAVING upper(coalesce(@mode, '')) = 'SERIAL_ASN_COUNT')
UNION ALL
SELECT * FROM (SELECT coalesce(t.warehouse, '') AS warehouse, coalesce(t.location, '') AS location, coalesce(t.pallet_no, a.pallet_no) AS pallet_no, a.client AS client, a.item_no AS item_no, coalesce(p.item_description, '') AS item_description, a.uom AS uom, a.grade AS grade, a.batch_no AS batch_no, a.lot_no AS lot_no, coalesce(a.rec_num, 0) AS rec_num, NULL AS custom_lot_no, NULL AS item_size, NULL AS item_color, NULL AS item_class, a.qty AS qty, NULL AS qty_booked, NULL AS qty_rcvd, NULL AS expiry_date, NULL AS mfg_date, NULL AS serial_no, NULL AS serial_count, NULL AS serial_asn_count, coalesce(t.qty, 0) AS qty_rec_num, NULL AS inner_carton_no, NULL AS outer_carton_no, NULL AS serial_history_count
  FROM carton_asn a LEFT JOIN stock t ON t.rec_num = a.rec_num LEFT JOIN product p ON p.client = a.client AND p.item_no = a.item_no
  WHERE upper(coalesce(@mode, '')) = 'CARTON_ASN' AND a.client = coalesce(@client, '') AND a.carton_no = coalesce(@carton_no, '') LIMIT 1)
UNION ALL
SELECT * FROM (SELECT NULL AS warehouse, NULL AS location, NULL AS pallet_no, NULL AS client, NULL AS item_no, NULL AS item_description, NULL AS uom, NULL AS grade, NULL AS batch_no, NULL AS lot_no, NULL AS rec_num, NULL AS custom_lot_no, NULL AS item_size, NULL AS item_color, NULL AS item_class, NULL AS qty, NULL AS qty_booked, NULL AS qty_rcvd, NULL AS expiry_date, NULL AS mfg_date, NULL AS serial_no, NULL AS serial_count, NULL AS serial_asn_count, NULL AS qty_rec_num, carton_no AS inner_carton_no, NULL AS outer_carton_no, NULL AS serial_history_count
  FROM carton
  WHERE upper(coalesce(@mode, '')) = 'INNER_CARTON' AND client = coalesce(@client, '') AND outer_carton_no = coalesce(@carton_no, '') AND outer_carton_no <> '' ORDER BY carton_no)
UNION ALL
SELECT * FROM (SELECT NULL AS warehouse, NULL AS location, NULL AS pallet_no, NULL AS client, NULL AS item_no, NULL AS item_description, NULL AS uom, NULL AS grade, NULL AS batch_no, NULL AS lot_no, NULL AS rec_num, NULL AS custom_lot_no, NULL AS item_size, NULL AS item_color, NULL AS item_class, NULL AS qty, NULL AS qty_booked, NULL AS qty_rcvd, NULL AS expiry_date, NULL AS mfg_date, NULL AS serial_no, NULL AS serial_count, NULL AS serial_asn_count, NULL AS qty_rec_num, NULL AS inner_carton_no, coalesce(max(outer_carton_no), '') AS outer_carton_no, NULL AS serial_history_count
  FROM carton
  WHERE client = coalesce(@client, '') AND carton_no = coalesce(@carton_no, '') HAVING upper(coalesce(@mode, '')) = 'OUTER_CARTON')
UNION ALL
SELECT * FROM (SELECT NULL AS warehouse, NULL AS location, NULL AS pallet_no, NULL AS client, NULL AS item_no, NULL AS item_description, NULL AS uom, NULL AS grade, NULL AS batch_no, NULL AS lot_no, NULL AS rec_num, NULL AS custom_lot_no, NULL AS item_size, NULL AS item_color, NULL AS item_class, NULL AS qty, NULL AS qty_booked, NULL AS qty_rcvd, NULL AS expiry_date, NULL AS mfg_date, NULL AS serial_no, NULL AS serial_count, NULL AS serial_asn_count, NULL AS qty_rec_num, NULL AS inner_carton_no, NULL AS outer_carton_no, count(*) AS serial_history_count
  FROM serial
  WHERE client = coalesce(@client, '') AND carton_no_despatch = coalesce(@carton_no, '') AND amh_status = 'D' HAVING upper(coalesce(@mode, '')) = 'SERIAL_HISTORY_COUNT');
