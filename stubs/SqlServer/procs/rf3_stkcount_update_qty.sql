-- rf3_stkcount_update_qty: sets the counted qty of the line of the item (with its grade, batch and lot) at @location/@pallet_no,
-- adding the line when there is none; @sqlmsg = its record no. RETURN -101 no client, -104 no item, -511 exercise not open, 0 done.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN coalesce(@client, '') = '' THEN -101 WHEN coalesce(@item_no, '') = '' THEN -104
  WHEN NOT EXISTS(SELECT 1 FROM stockcount WHERE client = @client AND stockcount_no = coalesce(@stockcount_no, '') AND status = 'OPEN') THEN -511 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('v_rec', (SELECT record_no FROM stockcount_trx WHERE client = @client AND stockcount_no = @stockcount_no AND location = coalesce(@location, '')
  AND pallet_no = coalesce(@pallet_no, '') AND item_no = @item_no AND grade = coalesce(@grade, '') AND batch_no = coalesce(@batch_no, '') AND lot_no = coalesce(@lot_no, '') ORDER BY record_no LIMIT 1));
UPDATE stockcount_trx SET count_qty = coalesce(@qty, 0), count_no = coalesce(count_no, 0) + 1, maker = @operator
WHERE record_no = (SELECT value FROM _out WHERE name = 'v_rec') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO stockcount_trx(client, stockcount_no, warehouse, location, pallet_no, item_no, uom, grade, batch_no, lot_no, expiry_date, mfg_date, item_size, item_color, item_class, rec_num, system_qty, count_qty, count_no, status, remark, owner, maker)
SELECT @client, @stockcount_no, coalesce(@warehouse, ''), coalesce(@location, ''), coalesce(@pallet_no, ''), @item_no, coalesce(@uom, ''), coalesce(@grade, ''), coalesce(@batch_no, ''), coalesce(@lot_no, ''),
  CASE WHEN @expiry_date LIKE '1900-01-01%' THEN '' ELSE coalesce(@expiry_date, '') END, CASE WHEN @mfg_date LIKE '1900-01-01%' THEN '' ELSE coalesce(@mfg_date, '') END,
  coalesce(@item_size, ''), coalesce(@item_color, ''), coalesce(@item_class, ''), 0, 0, coalesce(@qty, 0), 1, 'PENDING', coalesce(@line_remark, ''), coalesce(@owner, ''), @operator
WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0 AND (SELECT value FROM _out WHERE name = 'v_rec') IS NULL;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN 0 THEN CAST(coalesce((SELECT value FROM _out WHERE name = 'v_rec'), (SELECT max(record_no) FROM stockcount_trx)) AS TEXT)
  WHEN -101 THEN 'Client is blank.' WHEN -104 THEN 'Item is blank.' ELSE 'Cannot update count for stock count ' || coalesce(@stockcount_no, '') || '.' END);
