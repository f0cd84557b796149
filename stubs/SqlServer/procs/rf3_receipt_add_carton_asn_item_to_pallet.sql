-- rf3_receipt_add_carton_asn_item_to_pallet: receives the item qty of an ASN carton onto an open pallet of the receipt: a new
-- stock record in the carton, the carton, the ASN carton linked to it, a receipt-detail line and the qty counted against the
-- item's ASN line. RETURN -2 receipt not open, -26 pallet problem, -3 item unknown/inactive, -4 qty not positive, -5 carton
-- already received; 0 OK, 1 ASN line completed, 11 ASN completed. @sqlmsg: the UOM on success, else the error text.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM receipt_master WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') AND status IN ('DATA ENTRY', 'WAITING')) THEN -2
  WHEN coalesce(@pallet_no, '') = '' OR EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no AND (client <> @client OR coalesce(receipt_no, '') <> @receipt_no OR pl_status <> 'DATA ENTRY')) THEN -26
  WHEN NOT EXISTS(SELECT 1 FROM product WHERE client = @client AND item_no = coalesce(@item_no, '') AND status = 'ACTIVE') THEN -3
  WHEN coalesce(@qty, 0) <= 0 THEN -4
  WHEN EXISTS(SELECT 1 FROM stock WHERE client = @client AND carton_no = coalesce(@carton_no, '') AND coalesce(@carton_no, '') <> '' AND qty > 0) THEN -5 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN')
  WHEN 0 THEN coalesce(nullif(@uom, ''), (SELECT lowest_uom FROM product WHERE client = @client AND item_no = @item_no), '')
  WHEN -2 THEN 'Receipt ' || coalesce(@receipt_no, '') || ' is not open for receiving.' WHEN -26 THEN 'Pallet ' || coalesce(@pallet_no, '') || ' is not an open pallet of this receipt.'
  WHEN -3 THEN 'Item ' || coalesce(@item_no, '') || ' is not an active item.' WHEN -4 THEN 'Qty must be more than 0.' ELSE 'Carton ' || @carton_no || ' has already been received.' END);
INSERT OR REPLACE INTO _out VALUES('rec_num', max((SELECT coalesce(max(rec_num), 0) FROM stock), coalesce((SELECT next_no - 1 FROM number_series WHERE series = 'REC_NUM'), 0)) + 1);
UPDATE number_series SET next_no = (SELECT value FROM _out WHERE name = 'rec_num') + 1 WHERE series = 'REC_NUM' AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO pallet(pallet_no, client, warehouse, location, pl_status, assigned_putaway_location, receipt_no, pallet_height, pallet_width, pallet_depth, pallet_weight)
SELECT @pallet_no, @client, warehouse, receipt_station, 'DATA ENTRY', '', @receipt_no, 0, 0, 0, 0 FROM receipt_master
WHERE client = @client AND receipt_no = @receipt_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0 AND NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no);
INSERT INTO stock(rec_num, client, item_no, pallet_no, carton_no, uom, qty, qty_booked, qty_rcvd, grade, batch_no, lot_no, custom_lot_no, item_size, item_color, item_class,
  expiry_date, mfg_date, country_origin, supplier, owner, receipt_no, warehouse, location, catch_weight, ppq_packing, ppq_qty, item_height, item_width, item_depth, item_weight)
SELECT (SELECT value FROM _out WHERE name = 'rec_num'), @client, @item_no, @pallet_no, coalesce(@carton_no, ''), (SELECT value FROM _out WHERE name = '@sqlmsg'), @qty, 0, @qty,
  coalesce(@grade, ''), coalesce(@batch_no, ''), coalesce(@lot_no, ''), coalesce(@custom_lot_no, ''), coalesce(@item_size, ''), coalesce(@item_color, ''), coalesce(@item_class, ''),
  CASE WHEN coalesce(@expiry_date, '1900') LIKE '1900%' THEN '' ELSE @expiry_date END, CASE WHEN coalesce(@mfg_date, '1900') LIKE '1900%' THEN '' ELSE @mfg_date END,
  coalesce(@country_origin, ''), coalesce(@supplier, ''), coalesce(@owner, ''), @receipt_no, p.warehouse, p.location, coalesce(@catch_weight, 0), coalesce(@ppq_packing, ''),
  coalesce(@ppq_qty, 0), coalesce(@item_height, 0), coalesce(@item_width, 0), coalesce(@item_depth, 0), coalesce(@item_weight, 0)
FROM pallet p WHERE p.pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO carton(carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no)
SELECT @carton_no, @client, @pallet_no, @item_no, (SELECT value FROM _out WHERE name = 'rec_num'), (SELECT value FROM _out WHERE name = '@sqlmsg'), @qty,
  coalesce((SELECT outer_carton_no FROM carton WHERE carton_no = @carton_no), '') WHERE coalesce(@carton_no, '') <> '' AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton_asn SET pallet_no = @pallet_no, rec_num = (SELECT value FROM _out WHERE name = 'rec_num') WHERE client = @client AND carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO receipt_detail(client, receipt_no, line_no, status, pallet_no, carton_no, rec_num, item_no, item_description, uom, qty, qty_confirmed, grade, lot_no, batch_no, supplier, po_no, asn_line_no, maker)
SELECT @client, @receipt_no, (SELECT coalesce(max(line_no), 0) + 1 FROM receipt_detail WHERE client = @client AND receipt_no = @receipt_no), 'RECEIVED', @pallet_no, t.carton_no, t.rec_num, t.item_no,
  coalesce((SELECT item_description FROM product WHERE client = @client AND item_no = @item_no), ''), t.uom, @qty, @qty, t.grade, t.lot_no, t.batch_no, t.supplier, coalesce(@client_po_no, ''),
  @asn_line_no, coalesce(@operator, '')
FROM stock t WHERE t.rec_num = (SELECT value FROM _out WHERE name = 'rec_num') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('asn_line', coalesce(@asn_line_no,
  (SELECT min(line_no) FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND item_no = @item_no AND coalesce(qty_received, 0) < qty_requested),
  (SELECT max(line_no) FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND item_no = @item_no)));
UPDATE receipt_asn SET last_update = datetime('now', 'localtime'), qty_received = coalesce(qty_received, 0) + @qty
  * coalesce((SELECT luom_equivalent FROM product_uom u WHERE u.client = receipt_asn.client AND u.item_no = receipt_asn.item_no AND u.uom = (SELECT value FROM _out WHERE name = '@sqlmsg')), 1)
  / coalesce((SELECT luom_equivalent FROM product_uom u WHERE u.client = receipt_asn.client AND u.item_no = receipt_asn.item_no AND u.uom = receipt_asn.uom), 1)
WHERE client = @client AND receipt_no = @receipt_no AND line_no = (SELECT value FROM _out WHERE name = 'asn_line') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out SELECT 'RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND coalesce(qty_received, 0) < qty_requested) THEN 11
  WHEN EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND line_no = (SELECT value FROM _out WHERE name = 'asn_line') AND qty_received >= qty_requested) THEN 1
  ELSE 0 END
WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0 AND EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
