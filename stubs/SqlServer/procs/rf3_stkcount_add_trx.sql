-- rf3_stkcount_add_trx: adds a counted line (an item found that was not expected) to the stock take; @sqlmsg = its record no.
-- RETURN -101 no client, -104 no item, -511 stock take not open, 0 added.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN coalesce(@client, '') = '' THEN -101 WHEN coalesce(@item_no, '') = '' THEN -104
  WHEN NOT EXISTS(SELECT 1 FROM stockcount WHERE client = @client AND stockcount_no = coalesce(@stocktake_no, '') AND status = 'OPEN') THEN -511 ELSE 0 END);
INSERT INTO stockcount_trx(client, stockcount_no, warehouse, location, pallet_no, item_no, uom, grade, batch_no, lot_no, expiry_date, mfg_date, item_size, item_color, item_class, rec_num, system_qty, count_qty, count_no, status, remark, owner, maker)
SELECT @client, @stocktake_no, coalesce(@warehouse, ''), coalesce(@location, ''), coalesce(@pallet_no, ''), @item_no, coalesce(@uom, ''), coalesce(@grade, ''), coalesce(@batch_no, ''), coalesce(@lot_no, ''),
  CASE WHEN @expiry_date LIKE '1900-01-01%' THEN '' ELSE coalesce(@expiry_date, '') END, CASE WHEN @mfg_date LIKE '1900-01-01%' THEN '' ELSE coalesce(@mfg_date, '') END,
  coalesce(@item_size, ''), coalesce(@item_color, ''), coalesce(@item_class, ''), 0, 0, coalesce(@qty, 0), coalesce(@count_no, 1), 'PENDING', coalesce(@line_remark, ''), coalesce(@owner, ''), @operator
WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN 0 THEN CAST((SELECT max(record_no) FROM stockcount_trx) AS TEXT)
  WHEN -101 THEN 'Client is blank.' WHEN -104 THEN 'Item is blank.' ELSE 'Cannot update count for stock take ' || coalesce(@stocktake_no, '') || '.' END);
