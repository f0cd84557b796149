-- rf3_receipt_add_carton_to_pallet: receives a whole carton (item, qty, grade) onto an open pallet of a receipt: a new stock
-- record in the carton, the carton, its ASN serials as serials in stock, and the qty counted against the item's ASN line.
-- (An outer carton of repack receiving brings the ASN serials of the inner cartons packed into it.)
-- First row sqlstatus/sqlmsg: -1 receipt not open, -2 pallet not an open pallet of the receipt (an open
-- pallet on no receipt yet, as repack receiving starts it for an outer carton, joins the receipt), -3 carton already
-- received, -4 item unknown/inactive, -5 qty not positive; 0 OK (sqlmsg = carton UOM), 10 ASN completed.
INSERT OR REPLACE INTO _out VALUES('s', CASE
  WHEN NOT EXISTS(SELECT 1 FROM receipt_master WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') AND status IN ('DATA ENTRY', 'WAITING')) THEN -1
  WHEN coalesce(@pallet_no, '') = '' OR EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no AND (client <> @client OR coalesce(receipt_no, '') NOT IN ('', @receipt_no) OR pl_status <> 'DATA ENTRY')) THEN -2
  WHEN coalesce(@carton_no, '') = '' OR EXISTS(SELECT 1 FROM stock WHERE client = @client AND carton_no = @carton_no AND qty > 0) THEN -3
  WHEN NOT EXISTS(SELECT 1 FROM product WHERE client = @client AND item_no = coalesce(@item_no, '') AND status = 'ACTIVE') THEN -4
  WHEN coalesce(@qty, 0) <= 0 THEN -5 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('uom', coalesce((SELECT uom FROM carton_asn WHERE client = @client AND carton_no = @carton_no), (SELECT lowest_uom FROM product WHERE client = @client AND item_no = @item_no), ''));
INSERT OR REPLACE INTO _out VALUES('rec_num', max((SELECT coalesce(max(rec_num), 0) FROM stock), coalesce((SELECT next_no - 1 FROM number_series WHERE series = 'REC_NUM'), 0)) + 1);
UPDATE number_series SET next_no = (SELECT value FROM _out WHERE name = 'rec_num') + 1 WHERE series = 'REC_NUM' AND (SELECT value FROM _out WHERE name = 's') = 0;
INSERT INTO pallet(pallet_no, client, warehouse, location, pl_status, assigned_putaway_location, receipt_no, pallet_height, pallet_width, pallet_depth, pallet_weight)
SELECT @pallet_no, @client, coalesce(nullif(@warehouse, ''), warehouse), coalesce(nullif(@station, ''), receipt_station), 'DATA ENTRY', '', @receipt_no, 0, 0, 0, 0 FROM receipt_master
WHERE client = @client AND receipt_no = @receipt_no AND (SELECT value FROM _out WHERE name = 's') = 0 AND NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no);
UPDATE pallet SET receipt_no = @receipt_no WHERE pallet_no = @pallet_no AND coalesce(receipt_no, '') = '' AND (SELECT value FROM _out WHERE name = 's') = 0;
INSERT INTO stock(rec_num, client, item_no, pallet_no, carton_no, uom, qty, qty_booked, qty_rcvd, grade, batch_no, lot_no, custom_lot_no, item_size, item_color, item_class,
  expiry_date, mfg_date, country_origin, supplier, owner, receipt_no, warehouse, location)
SELECT (SELECT value FROM _out WHERE name = 'rec_num'), @client, @item_no, @pallet_no, @carton_no, (SELECT value FROM _out WHERE name = 'uom'), @qty, 0, @qty, coalesce(@grade, ''),
  coalesce((SELECT batch_no FROM carton_asn WHERE client = @client AND carton_no = @carton_no), ''), coalesce((SELECT lot_no FROM carton_asn WHERE client = @client AND carton_no = @carton_no), ''),
  '', '', '', '', '', '', '', r.supplier, '', @receipt_no, p.warehouse, p.location
FROM receipt_master r, pallet p WHERE r.client = @client AND r.receipt_no = @receipt_no AND p.pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 's') = 0;
INSERT OR REPLACE INTO carton(carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no)
SELECT @carton_no, @client, @pallet_no, @item_no, (SELECT value FROM _out WHERE name = 'rec_num'), (SELECT value FROM _out WHERE name = 'uom'), @qty,
  coalesce((SELECT outer_carton_no FROM carton WHERE carton_no = @carton_no), '') WHERE (SELECT value FROM _out WHERE name = 's') = 0;
UPDATE carton_asn SET pallet_no = @pallet_no, rec_num = (SELECT value FROM _out WHERE name = 'rec_num') WHERE client = @client AND carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 's') = 0;
INSERT INTO serial(client, serial_no, item_no, rec_num, pallet_no, carton_no, status, receipt_no, receipt_date, warehouse, location, amh_status, receipt_line_no, pallet_no_receipt, carton_no_receipt)
SELECT @client, a.serial_no, a.item_no, (SELECT value FROM _out WHERE name = 'rec_num'), @pallet_no, @carton_no, 'IN STOCK', @receipt_no, datetime('now', 'localtime'), p.warehouse, p.location, 'M',
  0, @pallet_no, @carton_no
FROM serial_asn a LEFT JOIN carton c ON c.carton_no = a.carton_no AND c.carton_no <> @carton_no, pallet p
WHERE a.client = @client AND coalesce(nullif(c.outer_carton_no, ''), a.carton_no) = @carton_no AND p.pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 's') = 0
  AND NOT EXISTS(SELECT 1 FROM serial s WHERE s.client = @client AND s.serial_no = a.serial_no AND s.amh_status = 'M');
INSERT INTO receipt_detail(client, receipt_no, line_no, status, pallet_no, carton_no, rec_num, item_no, item_description, uom, qty, qty_confirmed, grade, lot_no, batch_no, supplier, po_no, maker)
SELECT @client, @receipt_no, (SELECT coalesce(max(line_no), 0) + 1 FROM receipt_detail WHERE client = @client AND receipt_no = @receipt_no), 'RECEIVED', @pallet_no, @carton_no, t.rec_num, t.item_no,
  coalesce((SELECT item_description FROM product WHERE client = @client AND item_no = @item_no), ''), t.uom, @qty, @qty, t.grade, t.lot_no, t.batch_no, t.supplier, coalesce(@po_no, ''), coalesce(@operator, '')
FROM stock t WHERE t.rec_num = (SELECT value FROM _out WHERE name = 'rec_num') AND (SELECT value FROM _out WHERE name = 's') = 0;
UPDATE receipt_asn SET last_update = datetime('now', 'localtime'), qty_received = coalesce(qty_received, 0) + @qty
  * coalesce((SELECT luom_equivalent FROM product_uom u WHERE u.client = receipt_asn.client AND u.item_no = receipt_asn.item_no AND u.uom = (SELECT value FROM _out WHERE name = 'uom')), 1)
  / coalesce((SELECT luom_equivalent FROM product_uom u WHERE u.client = receipt_asn.client AND u.item_no = receipt_asn.item_no AND u.uom = receipt_asn.uom), 1)
WHERE rowid = coalesce((SELECT min(rowid) FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND item_no = @item_no AND coalesce(qty_received, 0) < qty_requested),
  (SELECT max(rowid) FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND item_no = @item_no)) AND (SELECT value FROM _out WHERE name = 's') = 0;
SELECT CASE WHEN s.value = 0 AND EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no)
    AND NOT EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND coalesce(qty_received, 0) < qty_requested) THEN 10 ELSE s.value END AS sqlstatus,
  CASE s.value WHEN 0 THEN (SELECT value FROM _out WHERE name = 'uom') WHEN -1 THEN 'Receipt ' || coalesce(@receipt_no, '') || ' is not open for receiving.'
    WHEN -2 THEN 'Pallet ' || coalesce(@pallet_no, '') || ' is not an open pallet of receipt ' || coalesce(@receipt_no, '') || '.'
    WHEN -3 THEN 'Carton ' || coalesce(@carton_no, '') || ' has already been received.' WHEN -4 THEN 'Item ' || coalesce(@item_no, '') || ' is not an active item.'
    ELSE 'Carton qty must be more than 0.' END AS sqlmsg
FROM _out s WHERE s.name = 's';
