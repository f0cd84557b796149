-- rf3_query_pallet: pallet facts by @mode (blank @client: any client), one result set whose columns a mode does not use are
-- NULL. One row: CLIENT, PL_STATUS, ASSIGNED_PUTAWAY_LOCATION, LADEN_WEIGHT, LOCATION, STATUS, CARTON_COUNT, SERIAL_COUNT
-- (PL_STATUS/STATUS also for an unknown pallet: state/pallet_status NO SUCH PALLET). Rows: CARTON (cartons with their item),
-- SERIAL (serials in stock), CARTON_ASN_NO (ASN cartons expected), ITEM_STD (stock lines), DESPATCHED_CARTON_NO (cartons
-- picked/packed onto the pallet). pallet_status: BEFORE CHECK IN, AFTER CHECK IN - BEFORE PUTAWAY, AFTER PUTAWAY, EMPTIED.
WITH pl AS (SELECT * FROM pallet WHERE pallet_no = coalesce(@pallet_no, '') AND (coalesce(@client, '') = '' OR client = @client)),
md AS (SELECT upper(coalesce(@mode, '')) AS mode),
d AS (
  SELECT NULL AS carton_no, NULL AS item_no, NULL AS serial_no, NULL AS rec_num FROM md WHERE mode IN ('PL_STATUS', 'STATUS')
    OR mode IN ('CLIENT', 'ASSIGNED_PUTAWAY_LOCATION', 'LADEN_WEIGHT', 'LOCATION', 'CARTON_COUNT', 'SERIAL_COUNT') AND EXISTS(SELECT 1 FROM pl)
  UNION ALL SELECT * FROM (SELECT carton_no, item_no, NULL, NULL FROM stock WHERE pallet_no IN (SELECT pallet_no FROM pl) AND coalesce(carton_no, '') <> '' AND qty > 0
    UNION SELECT carton_no, item_no, NULL, NULL FROM carton WHERE pallet_no IN (SELECT pallet_no FROM pl)) WHERE (SELECT mode FROM md) = 'CARTON'
  UNION ALL SELECT NULL, item_no, serial_no, NULL FROM serial WHERE pallet_no IN (SELECT pallet_no FROM pl) AND amh_status = 'M' AND (SELECT mode FROM md) = 'SERIAL'
  UNION ALL SELECT carton_no, item_no, NULL, NULL FROM carton_asn WHERE pallet_no = coalesce(@pallet_no, '') AND (coalesce(@client, '') = '' OR client = @client) AND (SELECT mode FROM md) = 'CARTON_ASN_NO'
  UNION ALL SELECT carton_no, item_no, NULL, rec_num FROM stock WHERE pallet_no IN (SELECT pallet_no FROM pl) AND qty > 0 AND (SELECT mode FROM md) = 'ITEM_STD'
  UNION ALL SELECT * FROM (SELECT carton_no, item_no, NULL, NULL FROM carton WHERE pallet_no IN (SELECT pallet_no FROM pl)
    UNION SELECT carton_no, item_no, NULL, NULL FROM serial WHERE pallet_no IN (SELECT pallet_no FROM pl) AND coalesce(carton_no, '') <> '' AND amh_status IN ('P', 'D'))
    WHERE (SELECT mode FROM md) = 'DESPATCHED_CARTON_NO'),
cw AS (SELECT coalesce(sum(t.qty * coalesce(u.item_weight, 0)), 0) AS w, coalesce(sum(t.qty * coalesce(u.item_volume, 0)), 0) AS v, coalesce(max(u.item_height), 0) AS h
  FROM stock t LEFT JOIN product_uom u ON u.client = t.client AND u.item_no = t.item_no AND u.uom = t.uom WHERE t.pallet_no IN (SELECT pallet_no FROM pl) AND t.qty > 0),
st AS (SELECT CASE WHEN NOT EXISTS(SELECT 1 FROM pl) THEN 'NO SUCH PALLET' WHEN (SELECT pl_status FROM pl) = 'DATA ENTRY' THEN 'BEFORE CHECK IN'
  WHEN (SELECT pl_status FROM pl) = 'CHECK IN' THEN 'AFTER CHECK IN - BEFORE PUTAWAY'
  WHEN NOT EXISTS(SELECT 1 FROM stock WHERE pallet_no IN (SELECT pallet_no FROM pl) AND qty > 0) AND NOT EXISTS(SELECT 1 FROM serial WHERE pallet_no IN (SELECT pallet_no FROM pl) AND amh_status = 'M')
    THEN 'EMPTIED' ELSE 'AFTER PUTAWAY' END AS s)
SELECT coalesce(t.client, p.client) AS client, p.pl_status, (SELECT s FROM st) AS state, p.warehouse, p.location, l.storage AS location_type, l.zone, l.zone_type,
  p.pallet_height, p.pallet_width, p.pallet_depth, p.pallet_weight, p.pallet_height * p.pallet_width * p.pallet_depth AS pallet_volume,
  p.pallet_height - cw.h AS media_height, p.pallet_width AS media_width, p.pallet_depth AS media_depth, p.pallet_weight AS media_weight,
  (p.pallet_height - cw.h) * p.pallet_width * p.pallet_depth AS media_volume, cw.h AS cargo_height, p.pallet_width AS cargo_width, p.pallet_depth AS cargo_depth,
  cw.w AS cargo_weight, cw.v AS cargo_volume, d.carton_no, coalesce(t.item_no, d.item_no) AS item_no, d.serial_no, coalesce(p.assigned_putaway_location, '') AS assigned_putaway_location,
  t.rec_num, pr.item_description, t.qty - coalesce(t.qty_booked, 0) AS qty, t.qty_rcvd, t.qty_booked, t.uom, t.grade, t.lot_no, t.batch_no, t.custom_lot_no, t.item_size, t.item_color,
  t.item_class, t.expiry_date, t.mfg_date, t.catch_weight, t.item_height, t.item_width, t.item_depth, t.item_weight, t.ppq_qty, t.ppq_packing, t.country_origin, t.supplier, t.owner,
  t.udf1, t.udf2, t.udf3, t.udf4, t.udf5,
  CASE WHEN t.rec_num IS NULL THEN NULL WHEN coalesce(pr.serial_no_flag, 'N') NOT IN ('', 'N') THEN 'SER' WHEN coalesce(t.carton_no, '') <> '' THEN 'CTN' ELSE 'ITM' END AS ser_ctn_sku_itm_type,
  coalesce(p.pallet_weight, 0) + cw.w AS laden_weight, (SELECT s FROM st) AS pallet_status,
  (SELECT count(*) FROM (SELECT carton_no FROM stock WHERE pallet_no IN (SELECT pallet_no FROM pl) AND coalesce(carton_no, '') <> '' AND qty > 0
    UNION SELECT carton_no FROM carton WHERE pallet_no IN (SELECT pallet_no FROM pl))) AS carton_count,
  (SELECT count(*) FROM serial WHERE pallet_no IN (SELECT pallet_no FROM pl) AND amh_status = 'M') AS serial_count
FROM d LEFT JOIN pl p LEFT JOIN stock t ON t.rec_num = d.rec_num LEFT JOIN location l ON l.warehouse = p.warehouse AND l.location = p.location
  LEFT JOIN product pr ON pr.client = t.client AND pr.item_no = t.item_no, cw
ORDER BY d.carton_no, d.serial_no, t.rec_num;
