-- rf3_receipt_add_returned_carton_to_pallet: receives a returned (earlier despatched) carton onto an open pallet of a returns
-- receipt: a new stock record in the carton, the carton, its despatched serials back in stock, the qty counted against
-- the item's ASN line. First row sqlstatus/sqlmsg: -1 receipt not open, -2 pallet not an open pallet of the receipt,
-- -3 carton already in stock, -4 item unknown/inactive, -5 qty not positive; 0 OK (sqlmsg = UOM), 10 ASN completed.
INSERT OR REPLACE INTO _out VALUES('s', CASE
  WHEN NOT EXISTS(SELECT 1 FROM receipt_master WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') AND status IN ('DATA ENTRY', 'WAITING')) THEN -1
  WHEN coalesce(@pallet_no, '') = '' OR EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no AND (client <> @client OR coalesce(receipt_no, '') <> @receipt_no OR pl_status <> 'DATA ENTRY')) THEN -2
  WHEN coalesce(@carton_no, '') = '' OR EXISTS(SELECT 1 FROM stock WHERE client = @client AND carton_no = @carton_no AND qty > 0) THEN -3
  WHEN NOT EXISTS(SELECT 1 FROM product WHERE client = @client AND item_no = coalesce(@item_no, '') AND status = 'ACTIVE') THEN -4
  WHEN coalesce(@qty, 0) <= 0 THEN -5 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('uom', coalesce((SELECT lowest_uom FROM product WHERE client = @client AND item_no = @item_no), ''));
INSERT OR REPLACE INTO _out VALUES('rec_num', max((SELECT coalesce(max(rec_num), 0) FROM stock), coalesce((SELECT next_no - 1 FROM number_series WHERE series = 'REC_NUM'), 0)) + 1);
UPDATE number_series SET next_no = (SELECT value FROM _out WHERE name = 'rec_num') + 1 WHERE series = 'REC_NUM' AND (SELECT value FROM _out WHERE name = 's') = 0;
INSERT INTO pallet(pallet_no, client, warehouse, location, pl_status, assigned_putaway_location, receipt_no, pallet_height, pallet_width, pallet_depth, pallet_weight)
SELECT @pallet_no, @client, coalesce(nullif(@warehouse, ''), warehouse), coalesce(nullif(@station, ''), receipt_station), 'DATA ENTRY', '', @receipt_no, 0, 0, 0, 0 FROM receipt_master
WHERE client = @client AND receipt_no = @receipt_no AND (SELECT value FROM _out WHERE name = 's') = 0 AND NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no);
INSERT INTO stock(rec_num, client, item_no, pallet_no, carton_no, uom, qty, qty_booked, qty_rcvd, grade, batch_no, lot_no, custom_lot_no, item_size, item_color, item_class,
  expiry_date, mfg_date, country_origin, supplier, owner, receipt_no, warehouse, location)
SELECT (SELECT value FROM _out WHERE name = 'rec_num'), @client, @item_no, @pallet_no, @carton_no, (SELECT value FROM _out WHERE name = 'uom'), @qty, 0, @qty, coalesce(@grade, ''),
  coalesce((SELECT batch_no FROM carton_asn WHERE client = @client AND carton_no = @carton_no), ''), coalesce((SELECT lot_no FROM carton_asn WHERE client = @client AND carton_no = @carton_no), ''),
  '', '', '', '', '', '', '', r.supplier, '', @receipt_no, p.warehouse, p.location
FROM receipt_master r, pallet p WHERE r.client = @client AND r.receipt_no = @receipt_no AND p.pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 's') = 0;
INSERT OR REPLACE INTO carton(carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no)
SELECT @carton_no, @client, @pallet_no, @item_no, (SELECT value FROM _out WHERE name = 'rec_num'), (SELECT value FROM _out WHERE name = 'uom'), @qty,
  coalesce((SELECT outer_carton_no FROM carton WHERE carton_no = @carton_no), '') WHERE (SELECT value FROM _out WHERE name = 's') = 0;
UPDATE serial SET amh_status = 'M', status = 'IN STOCK', rec_num = (SELECT value FROM _out WHERE name = 'rec_num'), pallet_no = @pallet_no, carton_no = @carton_no, receipt_no = @receipt_no,
  receipt_date = datetime('now', 'localtime'), warehouse = (SELECT warehouse FROM pallet WHERE pallet_no = @pallet_no), location = (SELECT location FROM pallet WHERE pallet_no = @pallet_no),
  pallet_no_receipt = @pallet_no, carton_no_receipt = @carton_no
WHERE client = @client AND carton_no_despatch = @carton_no AND amh_status = 'D' AND item_no = @item_no AND (SELECT value FROM _out WHERE name = 's') = 0;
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
