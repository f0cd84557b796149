-- rf3a_receipt_add_item_to_pallet: receives a qty of an item (with its attributes) onto an open (DATA ENTRY) pallet of a
-- receipt: adds to the stock record @rec_num when it is this pallet's line of the item, else makes a new stock record
-- (@rec_num when free, else the next number), writes a receipt-detail line and counts the qty (in the ASN line's UOM)
-- against the item's ASN line. RETURN: -1 no receipt, -2 receipt not open, -26 pallet problem, -3 item unknown/inactive,
-- -4 qty not positive, -20 over receipt of the ASN; 0 OK, 1 ASN line completed, 11 whole ASN completed.
-- @sqlmsg: the UOM received on success, else the error text.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM receipt_master WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '')) THEN -1
  WHEN EXISTS(SELECT 1 FROM receipt_master WHERE client = @client AND receipt_no = @receipt_no AND status NOT IN ('DATA ENTRY', 'WAITING')) THEN -2
  WHEN coalesce(@pallet_no, '') = '' OR EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no AND (client <> @client OR coalesce(receipt_no, '') <> @receipt_no OR pl_status <> 'DATA ENTRY')) THEN -26
  WHEN NOT EXISTS(SELECT 1 FROM product WHERE client = @client AND item_no = coalesce(@item_no, '') AND status = 'ACTIVE') THEN -3
  WHEN coalesce(@receipt_qty, 0) <= 0 THEN -4
  WHEN coalesce(@allow_mix_item_flag, 'Y') = 'N' AND EXISTS(SELECT 1 FROM stock WHERE pallet_no = @pallet_no AND item_no <> @item_no AND qty > 0) THEN -26
  WHEN coalesce(@allow_over_receipt_flag, 'N') <> 'Y' AND (SELECT asn_flag FROM receipt_master WHERE client = @client AND receipt_no = @receipt_no) = 'Y'
    AND @receipt_qty * coalesce((SELECT luom_equivalent FROM product_uom WHERE client = @client AND item_no = @item_no AND uom = @receipt_uom), 1) >
      (SELECT coalesce(sum((a.qty_requested - coalesce(a.qty_received, 0)) * coalesce((SELECT u.luom_equivalent FROM product_uom u WHERE u.client = a.client AND u.item_no = a.item_no AND u.uom = a.uom), 1)), 0)
       FROM receipt_asn a WHERE a.client = @client AND a.receipt_no = @receipt_no AND a.item_no = @item_no) THEN -20
  ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN')
  WHEN 0 THEN coalesce(nullif(@receipt_uom, ''), (SELECT lowest_uom FROM product WHERE client = @client AND item_no = @item_no), '')
  WHEN -1 THEN 'Receipt ' || coalesce(@receipt_no, '') || ' not found.' WHEN -2 THEN 'Receipt ' || @receipt_no || ' is not open for receiving.'
  WHEN -26 THEN 'Pallet ' || coalesce(@pallet_no, '') || ' cannot take this item (not an open pallet of this receipt, or mixed items).'
  WHEN -3 THEN 'Item ' || coalesce(@item_no, '') || ' is not an active item of client ' || @client || '.' WHEN -4 THEN 'Receipt qty must be more than 0.'
  ELSE 'Receipt qty exceeds the outstanding ASN qty of item ' || @item_no || '.' END);
INSERT OR REPLACE INTO _out VALUES('@rec_num', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') < 0 THEN coalesce(@rec_num, 0)
  WHEN coalesce(@rec_num, 0) > 0 AND NOT EXISTS(SELECT 1 FROM stock WHERE rec_num = @rec_num AND NOT (pallet_no = @pallet_no AND item_no = @item_no AND client = @client)) THEN @rec_num
  ELSE max((SELECT coalesce(max(rec_num), 0) FROM stock), coalesce((SELECT next_no - 1 FROM number_series WHERE series = 'REC_NUM'), 0)) + 1 END);
UPDATE number_series SET next_no = max(next_no, (SELECT value FROM _out WHERE name = '@rec_num') + 1) WHERE series = 'REC_NUM';
UPDATE serial SET rec_num = (SELECT value FROM _out WHERE name = '@rec_num') WHERE coalesce(@rec_num, 0) > 0 AND rec_num = @rec_num AND pallet_no = @pallet_no
  AND receipt_no = @receipt_no AND item_no = @item_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO pallet(pallet_no, client, warehouse, location, pl_status, assigned_putaway_location, receipt_no, pallet_height, pallet_width, pallet_depth, pallet_weight)
SELECT @pallet_no, @client, warehouse, receipt_station, 'DATA ENTRY', '', @receipt_no, 0, 0, 0, 0 FROM receipt_master
WHERE client = @client AND receipt_no = @receipt_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0 AND NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no);
UPDATE stock SET qty = qty + @receipt_qty, qty_rcvd = coalesce(qty_rcvd, 0) + @receipt_qty
WHERE rec_num = (SELECT value FROM _out WHERE name = '@rec_num') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO stock(rec_num, client, item_no, pallet_no, carton_no, uom, qty, qty_booked, qty_rcvd, grade, batch_no, lot_no, custom_lot_no, item_size, item_color, item_class,
  expiry_date, mfg_date, country_origin, supplier, owner, receipt_no, warehouse, location, catch_weight, ppq_packing, ppq_qty, item_height, item_width, item_depth, item_weight,
  udf1, udf2, udf3, udf4, udf5)
SELECT o.value, @client, @item_no, @pallet_no, '', (SELECT value FROM _out WHERE name = '@sqlmsg'), @receipt_qty, 0, @receipt_qty, coalesce(@grade, ''), coalesce(@batch_no, ''),
  coalesce(@lot_no, ''), coalesce(@custom_lot_no, ''), coalesce(@item_size, ''), coalesce(@item_color, ''), coalesce(@item_class, ''),
  CASE WHEN coalesce(@expiry_date, '1900') LIKE '1900%' THEN '' ELSE @expiry_date END, CASE WHEN coalesce(@mfg_date, '1900') LIKE '1900%' THEN '' ELSE @mfg_date END,
  coalesce(@country_origin, ''), coalesce(@supplier, ''), coalesce(@owner, ''), @receipt_no, p.warehouse, p.location, coalesce(@catch_weight, 0), coalesce(@ppq_packing, ''),
  coalesce(@ppq_qty, 0), coalesce(@item_height, 0), coalesce(@item_width, 0), coalesce(@item_depth, 0), coalesce(@item_weight, 0),
  coalesce(@udf1, ''), coalesce(@udf2, ''), coalesce(@udf3, ''), coalesce(@udf4, ''), coalesce(@udf5, '')
FROM _out o, pallet p WHERE o.name = '@rec_num' AND p.pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0
  AND NOT EXISTS(SELECT 1 FROM stock WHERE rec_num = o.value);
INSERT INTO receipt_detail(client, receipt_no, line_no, status, pallet_no, carton_no, rec_num, item_no, item_description, uom, qty, qty_confirmed, grade, lot_no, batch_no,
  custom_lot_no, item_size, item_color, item_class, expiry_date, mfg_date, catch_weight, item_height, item_width, item_depth, item_weight, ppq_packing, ppq_qty,
  country_origin, supplier, owner, udf1, udf2, udf3, udf4, udf5, line_remark, po_no, po_line_no, asn_line_no, maker)
SELECT t.client, @receipt_no, (SELECT coalesce(max(line_no), 0) + 1 FROM receipt_detail WHERE client = @client AND receipt_no = @receipt_no), 'RECEIVED', @pallet_no, '', t.rec_num,
  t.item_no, coalesce((SELECT item_description FROM product WHERE client = @client AND item_no = @item_no), ''), t.uom, @receipt_qty, @receipt_qty, t.grade, t.lot_no, t.batch_no,
  t.custom_lot_no, t.item_size, t.item_color, t.item_class, t.expiry_date, t.mfg_date, t.catch_weight, t.item_height, t.item_width, t.item_depth, t.item_weight, t.ppq_packing,
  t.ppq_qty, t.country_origin, t.supplier, t.owner, t.udf1, t.udf2, t.udf3, t.udf4, t.udf5, coalesce(@line_remark, ''), coalesce(@client_po_no, ''), 0, @asn_line_no, coalesce(@operator, '')
FROM stock t WHERE t.rec_num = (SELECT value FROM _out WHERE name = '@rec_num') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('asn_line', coalesce(@asn_line_no,
  (SELECT min(line_no) FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND item_no = @item_no AND coalesce(qty_received, 0) < qty_requested),
  (SELECT max(line_no) FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND item_no = @item_no)));
UPDATE receipt_asn SET last_update = datetime('now', 'localtime'), qty_received = coalesce(qty_received, 0) + @receipt_qty
  * coalesce((SELECT luom_equivalent FROM product_uom u WHERE u.client = receipt_asn.client AND u.item_no = receipt_asn.item_no AND u.uom = @receipt_uom), 1)
  / coalesce((SELECT luom_equivalent FROM product_uom u WHERE u.client = receipt_asn.client AND u.item_no = receipt_asn.item_no AND u.uom = receipt_asn.uom), 1)
WHERE client = @client AND receipt_no = @receipt_no AND line_no = (SELECT value FROM _out WHERE name = 'asn_line') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out SELECT 'RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND coalesce(qty_received, 0) < qty_requested) THEN 11
  WHEN EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND line_no = (SELECT value FROM _out WHERE name = 'asn_line') AND qty_received >= qty_requested) THEN 1
  ELSE 0 END
WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0 AND EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
