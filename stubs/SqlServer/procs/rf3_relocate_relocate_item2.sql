-- rf3_relocate_relocate_item2: moves @qty of stock record @source_rec_num (on @source_pallet_no, out of carton @from_carton_no
-- when given) onto pallet @dest_pallet_no (created at @dest_warehouse/@dest_location when new), into carton @to_carton_no when
-- given (created when new), with grade @grade when it is a known grade other than the record's. @sqlstatus <0 error, 0 moved.
INSERT OR REPLACE INTO _out VALUES('v_src', (SELECT rec_num FROM stock WHERE rec_num = coalesce(@source_rec_num, 0) AND client = coalesce(@client, '')));
INSERT OR REPLACE INTO _out VALUES('v_qty', CAST(coalesce(@qty, 0) AS REAL));
INSERT OR REPLACE INTO _out VALUES('v_dest', coalesce(@dest_pallet_no, ''));
INSERT OR REPLACE INTO _out VALUES('v_carton', coalesce(@to_carton_no, ''));
INSERT OR REPLACE INTO _out VALUES('v_grade', CASE WHEN EXISTS(SELECT 1 FROM grade WHERE grade = @grade) THEN @grade ELSE '' END);
INSERT OR REPLACE INTO _out VALUES('v_wh', coalesce(nullif(@dest_warehouse, ''), (SELECT warehouse FROM pallet WHERE pallet_no = @source_pallet_no)));
INSERT OR REPLACE INTO _out VALUES('v_loc', coalesce(nullif(@dest_location, ''), (SELECT location FROM pallet WHERE pallet_no = @dest_pallet_no)));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN (SELECT value FROM _out WHERE name = 'v_src') IS NULL THEN -1
  WHEN (SELECT value FROM _out WHERE name = 'v_dest') = '' THEN -3
  WHEN (SELECT value FROM _out WHERE name = 'v_qty') <= 0 THEN -4
  WHEN (SELECT qty FROM stock WHERE rec_num = @source_rec_num) < (SELECT value FROM _out WHERE name = 'v_qty') THEN -5
  WHEN NOT EXISTS(SELECT 1 FROM location WHERE warehouse = (SELECT value FROM _out WHERE name = 'v_wh') AND location = (SELECT value FROM _out WHERE name = 'v_loc')) THEN -6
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
INSERT OR IGNORE INTO carton(carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no)
SELECT @to_carton_no, client, pallet_no, item_no, rec_num, uom, 0, '' FROM stock WHERE rec_num = (SELECT value FROM _out WHERE name = 'v_dst')
  AND coalesce(@to_carton_no, '') <> '' AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET qty = qty + (SELECT value FROM _out WHERE name = 'v_qty') WHERE carton_no = @to_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET qty = qty - (SELECT value FROM _out WHERE name = 'v_qty') WHERE carton_no = @from_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', (SELECT value FROM _out WHERE name = 'RETURN'));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN')
  WHEN -1 THEN 'Stock record ' || coalesce(@source_rec_num, '') || ' not found.' WHEN -3 THEN 'No destination pallet given.' WHEN -4 THEN 'Qty must be more than zero.'
  WHEN -5 THEN 'Not enough stock on pallet ' || coalesce(@source_pallet_no, '') || '.' WHEN -6 THEN 'Location ' || coalesce((SELECT value FROM _out WHERE name = 'v_loc'), '') || ' not found.'
  ELSE 'Relocated to pallet ' || @dest_pallet_no || '.' END);
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
