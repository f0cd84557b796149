-- rf3_receipt_duplicate_checkin_pallet: copies a pre-entered receipt line of a pallet onto a new pallet (next pallet number),
-- waiting for qty confirmation there. RETURN -1 no such line; 0 OK with @new_pallet_no.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN EXISTS(SELECT 1 FROM receipt_detail WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '')
  AND line_no = coalesce(@receipt_line_no, 0) AND pallet_no = coalesce(@source_pallet_no, '') AND item_no = coalesce(@item_no, '')) THEN 0 ELSE -1 END);
INSERT OR IGNORE INTO number_series(series, prefix, next_no) VALUES ('PALLET', 'P', 1);
UPDATE number_series SET next_no = next_no + 1 WHERE series = 'PALLET' AND EXISTS(SELECT 1 FROM pallet WHERE pallet_no = prefix || next_no)
  AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out SELECT '@new_pallet_no', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0 THEN prefix || next_no ELSE '' END FROM number_series WHERE series = 'PALLET';
UPDATE number_series SET next_no = next_no + 1 WHERE series = 'PALLET' AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO pallet(pallet_no, client, warehouse, location, pl_status, assigned_putaway_location, receipt_no, pallet_height, pallet_width, pallet_depth, pallet_weight)
SELECT (SELECT value FROM _out WHERE name = '@new_pallet_no'), client, warehouse, location, 'DATA ENTRY', '', receipt_no, 0, 0, 0, 0 FROM pallet
WHERE pallet_no = @source_pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO receipt_detail SELECT client, receipt_no, (SELECT max(line_no) + 1 FROM receipt_detail WHERE client = @client AND receipt_no = @receipt_no), 'WAITING',
  (SELECT value FROM _out WHERE name = '@new_pallet_no'), carton_no, 0, item_no, item_description, uom, qty, 0, grade, lot_no, batch_no, custom_lot_no, item_size, item_color, item_class,
  expiry_date, mfg_date, catch_weight, item_height, item_width, item_depth, item_weight, ppq_packing, ppq_qty, country_origin, supplier, owner, udf1, udf2, udf3, udf4, udf5, line_remark,
  po_no, po_line_no, asn_line_no, coalesce(@operator, maker)
FROM receipt_detail WHERE client = @client AND receipt_no = @receipt_no AND line_no = @receipt_line_no AND pallet_no = @source_pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', (SELECT value FROM _out WHERE name = 'RETURN'));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0 THEN 'New pallet ' || (SELECT value FROM _out WHERE name = '@new_pallet_no') || ' created.'
  ELSE 'Receipt line ' || coalesce(@receipt_line_no, 0) || ' is not on pallet ' || coalesce(@source_pallet_no, '') || '.' END);
