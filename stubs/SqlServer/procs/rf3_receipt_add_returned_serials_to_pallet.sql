-- rf3_receipt_add_returned_serials_to_pallet: receives returned (despatched) serials, given as 'S1|S2|...', into a carton on
-- an open pallet of a returns receipt: one stock record of their item (qty = serial count), counted as received on the
-- receipt's ASN, and the serials back in stock.
-- First row sqlstatus/sqlmsg: -1 receipt not open, -2 pallet not open on the receipt, -3 a serial not despatched before,
-- -4 serials of more than one item, -5 no serial; 0 OK (sqlmsg = UOM).
INSERT OR REPLACE INTO _out WITH RECURSIVE split(s, rest) AS (SELECT '', coalesce(@serial_no_list, '') || '|'
  UNION ALL SELECT substr(rest, 1, instr(rest, '|') - 1), substr(rest, instr(rest, '|') + 1) FROM split WHERE rest <> '')
SELECT 'sn:' || s, s FROM split WHERE s <> '';
INSERT OR REPLACE INTO _out VALUES('item_no', (SELECT min(item_no) FROM serial WHERE client = coalesce(@client, '') AND amh_status = 'D' AND serial_no IN (SELECT value FROM _out WHERE name LIKE 'sn:%')));
INSERT OR REPLACE INTO _out VALUES('qty', (SELECT count(*) FROM _out WHERE name LIKE 'sn:%'));
INSERT OR REPLACE INTO _out VALUES('s', CASE
  WHEN NOT EXISTS(SELECT 1 FROM receipt_master WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') AND status IN ('DATA ENTRY', 'WAITING')) THEN -1
  WHEN coalesce(@pallet_no, '') = '' OR EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no AND (client <> @client OR coalesce(receipt_no, '') <> @receipt_no OR pl_status <> 'DATA ENTRY')) THEN -2
  WHEN (SELECT value FROM _out WHERE name = 'qty') = 0 THEN -5
  WHEN EXISTS(SELECT 1 FROM _out o WHERE o.name LIKE 'sn:%' AND NOT EXISTS(SELECT 1 FROM serial s WHERE s.client = @client AND s.serial_no = o.value AND s.amh_status = 'D')) THEN -3
  WHEN (SELECT count(DISTINCT item_no) FROM serial WHERE client = @client AND amh_status = 'D' AND serial_no IN (SELECT value FROM _out WHERE name LIKE 'sn:%')) > 1 THEN -4
  ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('uom', coalesce((SELECT lowest_uom FROM product WHERE client = @client AND item_no = (SELECT value FROM _out WHERE name = 'item_no')), ''));
INSERT OR REPLACE INTO _out VALUES('rec_num', max((SELECT coalesce(max(rec_num), 0) FROM stock), coalesce((SELECT next_no - 1 FROM number_series WHERE series = 'REC_NUM'), 0)) + 1);
UPDATE number_series SET next_no = (SELECT value FROM _out WHERE name = 'rec_num') + 1 WHERE series = 'REC_NUM' AND (SELECT value FROM _out WHERE name = 's') = 0;
INSERT INTO pallet(pallet_no, client, warehouse, location, pl_status, assigned_putaway_location, receipt_no, pallet_height, pallet_width, pallet_depth, pallet_weight)
SELECT @pallet_no, @client, coalesce(nullif(@warehouse, ''), warehouse), coalesce(nullif(@station, ''), receipt_station), 'DATA ENTRY', '', @receipt_no, 0, 0, 0, 0 FROM receipt_master
WHERE client = @client AND receipt_no = @receipt_no AND (SELECT value FROM _out WHERE name = 's') = 0 AND NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no);
INSERT INTO stock(rec_num, client, item_no, pallet_no, carton_no, uom, qty, qty_booked, qty_rcvd, grade, batch_no, lot_no, custom_lot_no, item_size, item_color, item_class,
  expiry_date, mfg_date, country_origin, supplier, owner, receipt_no, warehouse, location)
SELECT (SELECT value FROM _out WHERE name = 'rec_num'), @client, (SELECT value FROM _out WHERE name = 'item_no'), @pallet_no, coalesce(@carton_no, ''), (SELECT value FROM _out WHERE name = 'uom'),
  (SELECT value FROM _out WHERE name = 'qty'), 0, (SELECT value FROM _out WHERE name = 'qty'), coalesce(@grade, ''), '', '', '', '', '', '', '', '', '', r.supplier, '', @receipt_no, p.warehouse, p.location
FROM receipt_master r, pallet p WHERE r.client = @client AND r.receipt_no = @receipt_no AND p.pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 's') = 0;
UPDATE receipt_asn SET last_update = datetime('now', 'localtime'), qty_received = coalesce(qty_received, 0) + (SELECT value FROM _out WHERE name = 'qty') * 1.0
  / coalesce((SELECT luom_equivalent FROM product_uom u WHERE u.client = receipt_asn.client AND u.item_no = receipt_asn.item_no AND u.uom = receipt_asn.uom), 1)
WHERE rowid = coalesce((SELECT min(rowid) FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND item_no = (SELECT value FROM _out WHERE name = 'item_no')
    AND coalesce(qty_received, 0) < qty_requested),
  (SELECT max(rowid) FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND item_no = (SELECT value FROM _out WHERE name = 'item_no'))) AND (SELECT value FROM _out WHERE name = 's') = 0;
INSERT OR REPLACE INTO carton(carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no)
SELECT @carton_no, @client, @pallet_no, (SELECT value FROM _out WHERE name = 'item_no'), (SELECT value FROM _out WHERE name = 'rec_num'), (SELECT value FROM _out WHERE name = 'uom'),
  (SELECT value FROM _out WHERE name = 'qty'), '' WHERE coalesce(@carton_no, '') <> '' AND (SELECT value FROM _out WHERE name = 's') = 0;
UPDATE serial SET amh_status = 'M', status = 'IN STOCK', rec_num = (SELECT value FROM _out WHERE name = 'rec_num'), pallet_no = @pallet_no, carton_no = coalesce(@carton_no, ''),
  receipt_no = @receipt_no, receipt_date = datetime('now', 'localtime'), warehouse = (SELECT warehouse FROM pallet WHERE pallet_no = @pallet_no),
  location = (SELECT location FROM pallet WHERE pallet_no = @pallet_no), pallet_no_receipt = @pallet_no, carton_no_receipt = coalesce(@carton_no, '')
WHERE client = @client AND amh_status = 'D' AND serial_no IN (SELECT value FROM _out WHERE name LIKE 'sn:%') AND (SELECT value FROM _out WHERE name = 's') = 0;
INSERT INTO receipt_detail(client, receipt_no, line_no, status, pallet_no, carton_no, rec_num, item_no, item_description, uom, qty, qty_confirmed, grade, lot_no, batch_no, supplier, po_no, maker)
SELECT @client, @receipt_no, (SELECT coalesce(max(line_no), 0) + 1 FROM receipt_detail WHERE client = @client AND receipt_no = @receipt_no), 'RECEIVED', @pallet_no, t.carton_no, t.rec_num, t.item_no,
  coalesce((SELECT item_description FROM product WHERE client = @client AND item_no = t.item_no), ''), t.uom, t.qty, t.qty, t.grade, '', '', t.supplier, coalesce(@po_no, ''), coalesce(@operator, '')
FROM stock t WHERE t.rec_num = (SELECT value FROM _out WHERE name = 'rec_num') AND (SELECT value FROM _out WHERE name = 's') = 0;
SELECT s.value AS sqlstatus, CASE s.value WHEN 0 THEN (SELECT value FROM _out WHERE name = 'uom') WHEN -1 THEN 'Receipt ' || coalesce(@receipt_no, '') || ' is not open for receiving.'
    WHEN -2 THEN 'Pallet ' || coalesce(@pallet_no, '') || ' is not an open pallet of receipt ' || coalesce(@receipt_no, '') || '.'
    WHEN -3 THEN 'A serial in the list has not been despatched before.' WHEN -4 THEN 'The serials belong to more than one item.' ELSE 'No serial given.' END AS sqlmsg
FROM _out s WHERE s.name = 's';
