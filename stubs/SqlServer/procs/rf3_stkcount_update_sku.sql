-- rf3_stkcount_update_sku: adds @sku_count units of a SKU (a barcode: x its lowest-UOM qty; or the item no) to the counted qty of
-- the item's line at @location/@pallet_no (grade/batch/lot when given), adding a line when none is expected. RETURN -1 unknown SKU, -2 no exercise, 0 done.
INSERT OR REPLACE INTO _out VALUES('v_item', coalesce((SELECT item_no FROM product_barcode WHERE client = coalesce(@client, '') AND barcode_no = coalesce(@sku_no, '')),
  (SELECT item_no FROM product WHERE client = coalesce(@client, '') AND item_no = coalesce(@sku_no, ''))));
INSERT OR REPLACE INTO _out VALUES('v_qty', coalesce(@sku_count, 0) * coalesce((SELECT luom_qty FROM product_barcode WHERE client = @client AND barcode_no = @sku_no), 1));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN (SELECT value FROM _out WHERE name = 'v_item') IS NULL THEN -1
  WHEN NOT EXISTS(SELECT 1 FROM stockcount WHERE client = @client AND stockcount_no = coalesce(@stockcount_no, '') AND status = 'OPEN') THEN -2 ELSE 0 END);
INSERT INTO stockcount_trx(client, stockcount_no, warehouse, location, pallet_no, item_no, uom, grade, batch_no, lot_no, expiry_date, mfg_date, item_size, item_color, item_class, rec_num, system_qty, count_qty, count_no, status, remark, owner, maker)
SELECT @client, @stockcount_no, coalesce(@warehouse, ''), coalesce(@location, ''), coalesce(@pallet_no, ''), p.item_no, p.lowest_uom, coalesce(@grade, ''), coalesce(@batch_no, ''), coalesce(@lot_no, ''),
  '', '', '', '', '', 0, 0, 0, 0, 'PENDING', 'Not expected', '', @operator
FROM product p WHERE p.client = @client AND p.item_no = (SELECT value FROM _out WHERE name = 'v_item') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0
  AND NOT EXISTS(SELECT 1 FROM stockcount_trx x WHERE x.client = @client AND x.stockcount_no = @stockcount_no AND x.location = coalesce(@location, '') AND x.pallet_no = coalesce(@pallet_no, '')
    AND x.item_no = p.item_no AND (coalesce(@grade, '') = '' OR x.grade = @grade) AND (coalesce(@batch_no, '') = '' OR x.batch_no = @batch_no) AND (coalesce(@lot_no, '') = '' OR x.lot_no = @lot_no));
UPDATE stockcount_trx SET count_qty = coalesce(count_qty, 0) + (SELECT value FROM _out WHERE name = 'v_qty'), maker = @operator
WHERE record_no = (SELECT x.record_no FROM stockcount_trx x WHERE x.client = @client AND x.stockcount_no = @stockcount_no AND x.location = coalesce(@location, '') AND x.pallet_no = coalesce(@pallet_no, '')
    AND x.item_no = (SELECT value FROM _out WHERE name = 'v_item') AND (coalesce(@grade, '') = '' OR x.grade = @grade) AND (coalesce(@batch_no, '') = '' OR x.batch_no = @batch_no)
    AND (coalesce(@lot_no, '') = '' OR x.lot_no = @lot_no) ORDER BY x.record_no LIMIT 1) AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'SKU ' || coalesce(@sku_no, '') || ' not found.'
  WHEN -2 THEN 'Stock count ' || coalesce(@stockcount_no, '') || ' is not open.' ELSE 'SKU ' || @sku_no || ' counted.' END);
