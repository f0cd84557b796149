-- rf3a_receipt_add_sku_to_pallet: receives @sku_qty scans of a SKU (barcode -> item, qty of the lowest UOM per scan) onto an
-- open pallet (and carton) of a receipt, like rf3a_receipt_add_item_to_pallet. RETURN: -2 receipt not open, -26 pallet
-- problem, -3 SKU unknown or item inactive, -4 scan count not positive; 0 OK, 1 ASN line completed, 11 ASN completed.
INSERT OR REPLACE INTO _out VALUES('item_no', (SELECT item_no FROM product_barcode WHERE client = coalesce(@client, '') AND barcode_no = coalesce(@sku_no, '')));
INSERT OR REPLACE INTO _out VALUES('qty', coalesce(@sku_qty, 0) * coalesce((SELECT nullif(luom_qty, 0) FROM product_barcode WHERE client = @client AND barcode_no = @sku_no), 1));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM receipt_master WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') AND status IN ('DATA ENTRY', 'WAITING')) THEN -2
  WHEN coalesce(@pallet_no, '') = '' OR EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no AND (client <> @client OR coalesce(receipt_no, '') <> @receipt_no OR pl_status <> 'DATA ENTRY')) THEN -26
  WHEN NOT EXISTS(SELECT 1 FROM product WHERE client = @client AND item_no = (SELECT value FROM _out WHERE name = 'item_no') AND status = 'ACTIVE') THEN -3
  WHEN coalesce(@sku_qty, 0) <= 0 THEN -4 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN')
  WHEN 0 THEN (SELECT lowest_uom FROM product WHERE client = @client AND item_no = (SELECT value FROM _out WHERE name = 'item_no'))
  WHEN -2 THEN 'Receipt ' || coalesce(@receipt_no, '') || ' is not open for receiving.' WHEN -26 THEN 'Pallet ' || coalesce(@pallet_no, '') || ' is not an open pallet of this receipt.'
  WHEN -3 THEN 'SKU ' || coalesce(@sku_no, '') || ' is not an active item of client ' || coalesce(@client, '') || '.' ELSE 'Scan count must be more than 0.' END);
INSERT OR REPLACE INTO _out VALUES('@rec_num', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') < 0 THEN coalesce(@rec_num, 0)
  WHEN coalesce(@rec_num, 0) > 0 AND NOT EXISTS(SELECT 1 FROM stock WHERE rec_num = @rec_num AND NOT (pallet_no = @pallet_no AND coalesce(carton_no, '') = coalesce(@carton_no, '')
    AND item_no = (SELECT value FROM _out WHERE name = 'item_no') AND client = @client)) THEN @rec_num
  ELSE max((SELECT coalesce(max(rec_num), 0) FROM stock), coalesce((SELECT next_no - 1 FROM number_series WHERE series = 'REC_NUM'), 0)) + 1 END);
UPDATE number_series SET next_no = max(next_no, (SELECT value FROM _out WHERE name = '@rec_num') + 1) WHERE series = 'REC_NUM';
INSERT INTO pallet(pallet_no, client, warehouse, location, pl_status, assigned_putaway_location, receipt_no, pallet_height, pallet_width, pallet_depth, pallet_weight)
SELECT @pallet_no, @client, warehouse, receipt_station, 'DATA ENTRY', '', @receipt_no, 0, 0, 0, 0 FROM receipt_master
WHERE client = @client AND receipt_no = @receipt_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0 AND NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no);
UPDATE stock SET qty = qty + (SELECT value FROM _out WHERE name = 'qty'), qty_rcvd = coalesce(qty_rcvd, 0) + (SELECT value FROM _out WHERE name = 'qty')
WHERE rec_num = (SELECT value FROM _out WHERE name = '@rec_num') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO stock(rec_num, client, item_no, pallet_no, carton_no, uom, qty, qty_booked, qty_rcvd, grade, batch_no, lot_no, custom_lot_no, item_size, item_color, item_class,
  expiry_date, mfg_date, country_origin, supplier, owner, receipt_no, warehouse, location, catch_weight, ppq_packing, ppq_qty, udf1, udf2, udf3, udf4, udf5)
SELECT (SELECT value FROM _out WHERE name = '@rec_num'), @client, b.item_no, @pallet_no, coalesce(@carton_no, ''), (SELECT value FROM _out WHERE name = '@sqlmsg'),
  (SELECT value FROM _out WHERE name = 'qty'), 0, (SELECT value FROM _out WHERE name = 'qty'), coalesce(@grade, ''), coalesce(@batch_no, ''), coalesce(@lot_no, ''),
  coalesce(@custom_lot_no, ''), b.item_size, b.item_color, b.item_class,
  CASE WHEN coalesce(@expiry_date, '1900') LIKE '1900%' THEN '' ELSE @expiry_date END, CASE WHEN coalesce(@mfg_date, '1900') LIKE '1900%' THEN '' ELSE @mfg_date END,
  coalesce(nullif(@country_origin, ''), b.country_origin, ''), coalesce(@supplier, ''), coalesce(@owner, ''), @receipt_no, p.warehouse, p.location, coalesce(@catch_weight, 0), '', 0,
  coalesce(@udf1, ''), coalesce(@udf2, ''), coalesce(@udf3, ''), coalesce(@udf4, ''), coalesce(@udf5, '')
FROM product_barcode b, pallet p WHERE b.client = @client AND b.barcode_no = @sku_no AND p.pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0
  AND NOT EXISTS(SELECT 1 FROM stock WHERE rec_num = (SELECT value FROM _out WHERE name = '@rec_num'));
INSERT OR IGNORE INTO carton(carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no)
SELECT @carton_no, @client, @pallet_no, (SELECT value FROM _out WHERE name = 'item_no'), (SELECT value FROM _out WHERE name = '@rec_num'), (SELECT value FROM _out WHERE name = '@sqlmsg'), 0, ''
WHERE coalesce(@carton_no, '') <> '' AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET qty = coalesce(qty, 0) + (SELECT value FROM _out WHERE name = 'qty') WHERE carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO receipt_detail(client, receipt_no, line_no, status, pallet_no, carton_no, rec_num, item_no, item_description, uom, qty, qty_confirmed, grade, lot_no, batch_no,
  custom_lot_no, item_size, item_color, item_class, expiry_date, mfg_date, catch_weight, country_origin, supplier, owner, udf1, udf2, udf3, udf4, udf5, line_remark, po_no, po_line_no, asn_line_no, maker)
SELECT t.client, @receipt_no, (SELECT coalesce(max(line_no), 0) + 1 FROM receipt_detail WHERE client = @client AND receipt_no = @receipt_no), 'RECEIVED', @pallet_no, t.carton_no, t.rec_num,
  t.item_no, coalesce((SELECT item_description FROM product WHERE client = t.client AND item_no = t.item_no), ''), t.uom, (SELECT value FROM _out WHERE name = 'qty'),
  (SELECT value FROM _out WHERE name = 'qty'), t.grade, t.lot_no, t.batch_no, t.custom_lot_no, t.item_size, t.item_color, t.item_class, t.expiry_date, t.mfg_date, t.catch_weight,
  t.country_origin, t.supplier, t.owner, t.udf1, t.udf2, t.udf3, t.udf4, t.udf5, coalesce(@line_remark, ''), coalesce(@client_po_no, ''), 0, @asn_line_no, coalesce(@operator, '')
FROM stock t WHERE t.rec_num = (SELECT value FROM _out WHERE name = '@rec_num') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('asn_line', coalesce(@asn_line_no,
  (SELECT min(line_no) FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND item_no = (SELECT value FROM _out WHERE name = 'item_no') AND coalesce(qty_received, 0) < qty_requested),
  (SELECT max(line_no) FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND item_no = (SELECT value FROM _out WHERE name = 'item_no'))));
UPDATE receipt_asn SET last_update = datetime('now', 'localtime'), qty_received = coalesce(qty_received, 0) + (SELECT value FROM _out WHERE name = 'qty')
  / coalesce((SELECT luom_equivalent FROM product_uom u WHERE u.client = receipt_asn.client AND u.item_no = receipt_asn.item_no AND u.uom = receipt_asn.uom), 1)
WHERE client = @client AND receipt_no = @receipt_no AND line_no = (SELECT value FROM _out WHERE name = 'asn_line') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out SELECT 'RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND coalesce(qty_received, 0) < qty_requested) THEN 11
  WHEN EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND line_no = (SELECT value FROM _out WHERE name = 'asn_line') AND qty_received >= qty_requested) THEN 1
  ELSE 0 END
WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0 AND EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
