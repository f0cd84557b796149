-- rf3_relocate_relocate_serial2: moves one serial (and qty 1 of its stock record) onto the operator's mobile pallet
-- @dest_pallet_no at @dest_warehouse/@dest_location (created when new). RETURN <0 error, 0 moved.
INSERT OR REPLACE INTO _out VALUES('v_src', (SELECT rec_num FROM serial WHERE client = coalesce(@client, '') AND serial_no = coalesce(@serial_no, '')));
INSERT OR REPLACE INTO _out VALUES('v_qty', 1);
INSERT OR REPLACE INTO _out VALUES('v_dest', coalesce(@dest_pallet_no, ''));
INSERT OR REPLACE INTO _out VALUES('v_carton', coalesce(@dest_carton_no, ''));
INSERT OR REPLACE INTO _out VALUES('v_wh', coalesce(nullif(@dest_warehouse, ''), (SELECT p.warehouse FROM serial s JOIN pallet p ON p.pallet_no = s.pallet_no WHERE s.client = @client AND s.serial_no = @serial_no)));
INSERT OR REPLACE INTO _out VALUES('v_loc', coalesce(nullif(@dest_location, ''), (SELECT location FROM pallet WHERE pallet_no = @dest_pallet_no)));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN (SELECT value FROM _out WHERE name = 'v_src') IS NULL THEN -1
  WHEN EXISTS(SELECT 1 FROM serial WHERE client = @client AND serial_no = @serial_no AND coalesce(so_no, '') <> '') THEN -2
  WHEN (SELECT value FROM _out WHERE name = 'v_dest') = '' THEN -3
  WHEN EXISTS(SELECT 1 FROM serial WHERE client = @client AND serial_no = @serial_no AND pallet_no = @dest_pallet_no) THEN -4
  WHEN NOT EXISTS(SELECT 1 FROM location WHERE warehouse = (SELECT value FROM _out WHERE name = 'v_wh') AND location = (SELECT value FROM _out WHERE name = 'v_loc')) THEN -5
  WHEN coalesce((SELECT qty FROM stock WHERE rec_num = (SELECT value FROM _out WHERE name = 'v_src')), 0) < 1 THEN -6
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
UPDATE serial SET pallet_no = (SELECT value FROM _out WHERE name = 'v_dest'), rec_num = (SELECT value FROM _out WHERE name = 'v_dst'), carton_no = (SELECT value FROM _out WHERE name = 'v_carton')
WHERE client = @client AND serial_no = @serial_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', (SELECT value FROM _out WHERE name = 'RETURN'));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN')
  WHEN -1 THEN 'Serial ' || coalesce(@serial_no, '') || ' not found.' WHEN -2 THEN 'Serial ' || @serial_no || ' is picked for a sales order.'
  WHEN -3 THEN 'No destination pallet given.' WHEN -4 THEN 'Serial ' || @serial_no || ' is already on pallet ' || (SELECT value FROM _out WHERE name = 'v_dest') || '.'
  WHEN -5 THEN 'Location ' || coalesce((SELECT value FROM _out WHERE name = 'v_loc'), '') || ' not found.' WHEN -6 THEN 'Serial ' || @serial_no || ' has no stock.'
  ELSE 'Serial ' || @serial_no || ' relocated to pallet ' || (SELECT value FROM _out WHERE name = 'v_dest') || '.' END);
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
