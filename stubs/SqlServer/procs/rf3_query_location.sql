-- rf3_query_location: location facts by @mode, one result set (the location's master columns on every row, the others NULL
-- where a mode does not use them; blank @client: any client). One row: LOCATION_INFO, LOCATION_INFO_CHECKDIGIT (@location =
-- location followed by its check digit), LADEN_WEIGHT, PALLET_COUNT. Rows: PALLET / STKCOUNT_PALLET (pallets holding stock
-- there), ITEM (stock per client/item/UOM), CARTON (cartons holding stock there).
-- multi_sku as the client reads it, the number of items the location may hold: one a pallet place (at least 2) where
-- it allows mixed items ('Y'), else 1.
WITH md AS (SELECT upper(coalesce(@mode, '')) AS mode),
l AS (SELECT * FROM location WHERE warehouse = coalesce(@warehouse, '') AND CASE WHEN (SELECT mode FROM md) = 'LOCATION_INFO_CHECKDIGIT'
  THEN location || coalesce(checkdigit, '') = coalesce(@location, '') ELSE location = coalesce(@location, '') END),
pl AS (SELECT p.* FROM pallet p JOIN l ON p.warehouse = l.warehouse AND p.location = l.location WHERE (coalesce(@client, '') = '' OR p.client = @client)
  AND (EXISTS(SELECT 1 FROM stock t WHERE t.pallet_no = p.pallet_no AND t.qty > 0) OR EXISTS(SELECT 1 FROM serial s WHERE s.pallet_no = p.pallet_no AND s.amh_status = 'M'))),
d AS (
  SELECT NULL AS pallet_no, NULL AS client, NULL AS item_no, NULL AS uom, NULL AS qty_avail, NULL AS qty_booked, NULL AS carton_no FROM md
    WHERE mode IN ('LOCATION_INFO', 'LOCATION_INFO_CHECKDIGIT', 'LADEN_WEIGHT', 'PALLET_COUNT')
  UNION ALL SELECT pallet_no, client, NULL, NULL, NULL, NULL, NULL FROM pl WHERE (SELECT mode FROM md) IN ('PALLET', 'STKCOUNT_PALLET')
  UNION ALL SELECT NULL, t.client, t.item_no, t.uom, sum(t.qty - coalesce(t.qty_booked, 0)), sum(coalesce(t.qty_booked, 0)), NULL FROM stock t JOIN pl ON pl.pallet_no = t.pallet_no
    WHERE t.qty > 0 AND (coalesce(@client, '') = '' OR t.client = @client) AND (SELECT mode FROM md) = 'ITEM' GROUP BY t.client, t.item_no, t.uom
  UNION ALL SELECT DISTINCT NULL, t.client, t.item_no, NULL, NULL, NULL, t.carton_no FROM stock t JOIN pl ON pl.pallet_no = t.pallet_no
    WHERE t.qty > 0 AND coalesce(t.carton_no, '') <> '' AND (SELECT mode FROM md) = 'CARTON')
SELECT l.location, l.zone, l.aisle, l.bay, l.level, l.slot, l.checkdigit, l.zone_type, l.storage, l.pick_hold, l.status, l.bonded, l.allocated, l.phy_height, l.phy_width,
  l.phy_depth, l.phy_volume, l.height, l.width, l.depth, l.volume, l.weight, CASE l.multi_sku WHEN 'Y' THEN max(2, l.pallet_unit) ELSE 1 END AS multi_sku, l.pallet_unit, l.sku_pallet_unit,
  (SELECT coalesce(sum(coalesce(p.pallet_weight, 0)), 0) FROM pl p) + (SELECT coalesce(sum(t.qty * coalesce(u.item_weight, 0)), 0) FROM stock t JOIN pl ON pl.pallet_no = t.pallet_no
    LEFT JOIN product_uom u ON u.client = t.client AND u.item_no = t.item_no AND u.uom = t.uom WHERE t.qty > 0) AS laden_weight,
  (SELECT count(*) FROM pl) AS pallet_count, d.pallet_no, d.client, d.item_no, d.uom, coalesce(pr.item_description, '') AS item_description, d.qty_avail, d.qty_booked, d.carton_no
FROM l, d LEFT JOIN product pr ON pr.client = d.client AND pr.item_no = d.item_no
ORDER BY d.pallet_no, d.client, d.item_no, d.carton_no;
