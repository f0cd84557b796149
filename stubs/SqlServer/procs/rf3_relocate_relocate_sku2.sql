-- rf3_relocate_relocate_sku2: moves @sku_qty units of a SKU (a barcode: qty x its lowest-UOM qty; or the item no itself) from
-- pallet @source_pallet_no onto the mobile pallet @dest_pallet_no at @dest_warehouse/@dest_location. RETURN <0 error, 0 moved.
INSERT OR REPLACE INTO _out VALUES('v_item', coalesce((SELECT item_no FROM product_barcode WHERE client = coalesce(@client, '') AND barcode_no = coalesce(@sku_no, '')),
  (SELECT item_no FROM stock WHERE client = coalesce(@client, '') AND pallet_no = coalesce(@source_pallet_no, '') AND item_no = coalesce(@sku_no, '') LIMIT 1)));
INSERT OR REPLACE INTO _out VALUES('v_qty', CAST(coalesce(@sku_qty, 0) AS REAL) * coalesce((SELECT luom_qty FROM product_barcode WHERE client = @client AND barcode_no = @sku_no), 1));
INSERT OR REPLACE INTO _out VALUES('v_src', (SELECT rec_num FROM stock WHERE client = @client AND pallet_no = coalesce(@source_pallet_no, '') AND item_no = (SELECT value FROM _out WHERE name = 'v_item')
  AND qty > 0 ORDER BY qty >= (SELECT value FROM _out WHERE name = 'v_qty') DESC, rec_num LIMIT 1));
INSERT OR REPLACE INTO _out VALUES('v_dest', coalesce(@dest_pallet_no, ''));
INSERT OR REPLACE INTO _out VALUES('v_wh', coalesce(@dest_warehouse, ''));
INSERT OR REPLACE INTO _out VALUES('v_loc', coalesce(@dest_location, ''));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN (SELECT value FROM _out WHERE name = 'v_item') IS NULL THEN -1
  WHEN (SELECT value FROM _out WHERE name = 'v_src') IS NULL THEN -2
  WHEN (SELECT value FROM _out WHERE name = 'v_dest') = '' THEN -3
  WHEN (SELECT value FROM _out WHERE name = 'v_qty') <= 0 THEN -4
  WHEN (SELECT qty FROM stock WHERE rec_num = (SELECT value FROM _out WHERE name = 'v_src')) < (SELECT value FROM _out WHERE name = 'v_qty') THEN -5
  ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT v.dest, s.client, (SELECT value FROM _out WHERE name = 'v_wh'), (SELECT value FROM _out WHERE name = 'v_loc'), 'PUTAWAY'
FROM stock s, (SELECT max(CASE name WHEN 'v_src' THEN value END) AS src, max(CASE name WHEN 'v_dest' THEN value END) AS dest, max(CASE name WHEN 'RETURN' THEN value END) AS st FROM _out) v
WHERE s.rec_num = v.src AND v.st = 0;
INSERT INTO stock(client, item_no, pallet_no, carton_no, uom, qty, qty_booked, qty_rcvd, grade, batch_no, lot_no, custom_lot_no, item_size, item_color, item_class, expiry_date, mfg_date, country_origin, supplier, owner, receipt_no)
SELECT s.client, s.item_no, v.dest, v.carton, s.uom, 0, 0, 0, coalesce(nullif(v.grade, ''), s.grade), s.batch_no, s.lot_no, s.custom_lot_no, s.item_size, s.item_color, s.item_class, s.expiry_date, s.mfg_date, s.country_origin, s.supplier, s.owner, s.receipt_no
FROM stock s, (SELECT max(CASE name WHEN 'v_src' THEN value END) AS src, max(CASE name WHEN 'v_dest' THEN value END) AS dest, coalesce(max(CASE name WHEN 'v_carton' THEN value END), '') AS carton,
  coalesce(max(CASE name WHEN 'v_grade' THEN value END), '') AS grade, max(CASE name WHEN 'RETURN' THEN value END) AS st FROM _out) v
WHERE s.rec_num = v.src AND v.st = 0 AND NOT EXISTS(SELECT 1 FROM stock d WHERE d.client = s.client AND d.item_no = s.item_no AND d.pallet_no = v.dest AND coalesce(d.carton_no, '') = v.carton
  AND d.uom IS s.uom AND d.grade IS coalesce(nullif(v.grade, ''), s.grade) AND d.batch_no IS s.batch_no AND d.lot_no IS s.lot_no AND d.custom_lot_no IS s.custom_lot_no AND d.expiry_date IS s.expiry_date AND d.rec_num <> s.rec_num);
INSERT OR REPLACE INTO _out SELECT 'v_dst', (SELECT d.rec_num FROM stock d WHERE d.client = s.client AND d.item_no = s.item_no AND d.pallet_no = v.dest AND coalesce(d.carton_no, '') = v.carton
  AND d.uom IS s.uom AND d.grade IS coalesce(nullif(v.grade, ''), s.grade) AND d.batch_no IS s.batch_no AND d.lot_no IS s.lot_no AND d.custom_lot_no IS s.custom_lot_no AND d.expiry_date IS s.expiry_date AND d.rec_num <> s.rec_num ORDER BY d.rec_num LIMIT 1)
FROM stock s, (SELECT max(CASE name WHEN 'v_src' THEN value END) AS src, max(CASE name WHEN 'v_dest' THEN value END) AS dest, coalesce(max(CASE name WHEN 'v_carton' THEN value END), '') AS carton,
  coalesce(max(CASE name WHEN 'v_grade' THEN value END), '') AS grade FROM _out) v
WHERE s.rec_num = v.src;
UPDATE stock SET qty = qty + (SELECT value FROM _out WHERE name = 'v_qty') WHERE rec_num = (SELECT value FROM _out WHERE name = 'v_dst') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock SET qty = qty - (SELECT value FROM _out WHERE name = 'v_qty') WHERE rec_num = (SELECT value FROM _out WHERE name = 'v_src') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN')
  WHEN -1 THEN 'SKU ' || coalesce(@sku_no, '') || ' not found.' WHEN -2 THEN 'There is no stock of SKU ' || @sku_no || ' on pallet ' || coalesce(@source_pallet_no, '') || '.'
  WHEN -3 THEN 'No mobile pallet given.' WHEN -4 THEN 'Qty must be more than zero.' WHEN -5 THEN 'Not enough stock of SKU ' || @sku_no || ' on pallet ' || @source_pallet_no || '.'
  ELSE 'SKU ' || @sku_no || ' relocated.' END);
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
