-- rf3_receipt_confirm_checkin_pallet_qty: confirms the counted qty of one pre-entered (WAITING) receipt-detail line of a pallet:
-- the line becomes CONFIRMED and its qty goes into stock on the pallet (a new stock record). RETURN -1 no such waiting line,
-- -2 pallet not open, -3 qty not positive, -20 more than the line's qty (unless @sqlstatus came in as '1'); 0 OK.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM receipt_detail WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') AND line_no = coalesce(@receipt_line_no, 0)
    AND pallet_no = coalesce(@pallet_no, '') AND status = 'WAITING') THEN -1
  WHEN NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no AND pl_status = 'DATA ENTRY') THEN -2
  WHEN coalesce(@actual_qty, 0) <= 0 THEN -3
  WHEN coalesce(@sqlstatus, '') <> '1' AND @actual_qty > (SELECT qty FROM receipt_detail WHERE client = @client AND receipt_no = @receipt_no AND line_no = @receipt_line_no AND pallet_no = @pallet_no) THEN -20
  ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', (SELECT value FROM _out WHERE name = 'RETURN'));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN 0 THEN 'Qty confirmed.'
  WHEN -1 THEN 'Receipt line ' || coalesce(@receipt_line_no, 0) || ' of pallet ' || coalesce(@pallet_no, '') || ' is not waiting for confirmation.'
  WHEN -2 THEN 'Pallet ' || @pallet_no || ' is not open.' WHEN -3 THEN 'Qty must be more than 0.' ELSE 'Qty is more than the receipt line qty.' END);
INSERT OR REPLACE INTO _out VALUES('rec_num', max((SELECT coalesce(max(rec_num), 0) FROM stock), coalesce((SELECT next_no - 1 FROM number_series WHERE series = 'REC_NUM'), 0)) + 1);
UPDATE number_series SET next_no = (SELECT value FROM _out WHERE name = 'rec_num') + 1 WHERE series = 'REC_NUM' AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO stock(rec_num, client, item_no, pallet_no, carton_no, uom, qty, qty_booked, qty_rcvd, grade, batch_no, lot_no, custom_lot_no, item_size, item_color, item_class,
  expiry_date, mfg_date, country_origin, supplier, owner, receipt_no, warehouse, location, catch_weight, ppq_packing, ppq_qty, item_height, item_width, item_depth, item_weight,
  udf1, udf2, udf3, udf4, udf5)
SELECT (SELECT value FROM _out WHERE name = 'rec_num'), d.client, d.item_no, d.pallet_no, coalesce(d.carton_no, ''), d.uom, @actual_qty, 0, @actual_qty, d.grade, d.batch_no, d.lot_no, d.custom_lot_no,
  d.item_size, d.item_color, d.item_class, d.expiry_date, d.mfg_date, d.country_origin, d.supplier, d.owner, d.receipt_no, p.warehouse, p.location, d.catch_weight, d.ppq_packing, d.ppq_qty,
  d.item_height, d.item_width, d.item_depth, d.item_weight, d.udf1, d.udf2, d.udf3, d.udf4, d.udf5
FROM receipt_detail d JOIN pallet p ON p.pallet_no = d.pallet_no
WHERE d.client = @client AND d.receipt_no = @receipt_no AND d.line_no = @receipt_line_no AND d.pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE receipt_detail SET status = 'CONFIRMED', qty_confirmed = @actual_qty, rec_num = (SELECT value FROM _out WHERE name = 'rec_num'), maker = coalesce(@operator, maker)
WHERE client = @client AND receipt_no = @receipt_no AND line_no = @receipt_line_no AND pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
