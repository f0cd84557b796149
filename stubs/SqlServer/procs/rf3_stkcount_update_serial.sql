-- rf3_stkcount_update_serial: records a serial as counted at @location/@pallet_no and adds 1 to the counted qty of its item's line
-- there (a line is added when none is expected). RETURN -1 unknown serial, -2 no exercise, -3 already counted there, 0 done.
INSERT OR REPLACE INTO _out VALUES('v_item', (SELECT item_no FROM serial WHERE client = coalesce(@client, '') AND serial_no = coalesce(@serial_no, '')));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN (SELECT value FROM _out WHERE name = 'v_item') IS NULL THEN -1
  WHEN NOT EXISTS(SELECT 1 FROM stockcount WHERE client = @client AND stockcount_no = coalesce(@stockcount_no, '') AND status = 'OPEN') THEN -2
  WHEN EXISTS(SELECT 1 FROM stockcount_serial WHERE client = @client AND stockcount_no = @stockcount_no AND location = coalesce(@location, '') AND pallet_no = coalesce(@pallet_no, '') AND serial_no = @serial_no) THEN -3
  ELSE 0 END);
INSERT INTO stockcount_serial(client, stockcount_no, warehouse, location, pallet_no, carton_no, serial_no, count_no, maker)
SELECT @client, @stockcount_no, coalesce(@warehouse, ''), coalesce(@location, ''), coalesce(@pallet_no, ''), coalesce(carton_no, ''), @serial_no, 0, @operator
FROM (SELECT carton_no FROM serial WHERE client = @client AND serial_no = @serial_no ORDER BY status = 'DESPATCHED' LIMIT 1) WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO stockcount_trx(client, stockcount_no, warehouse, location, pallet_no, item_no, uom, grade, batch_no, lot_no, expiry_date, mfg_date, item_size, item_color, item_class, rec_num, system_qty, count_qty, count_no, status, remark, owner, maker)
SELECT @client, @stockcount_no, coalesce(@warehouse, ''), coalesce(@location, ''), coalesce(@pallet_no, ''), p.item_no, p.lowest_uom, '', '', '', '', '', '', '', '', 0, 0, 0, 0, 'PENDING', 'Not expected', '', @operator
FROM product p WHERE p.client = @client AND p.item_no = (SELECT value FROM _out WHERE name = 'v_item') AND (SELECT value FROM _out WHERE name = 'RETURN') = 0
  AND NOT EXISTS(SELECT 1 FROM stockcount_trx x WHERE x.client = @client AND x.stockcount_no = @stockcount_no AND x.location = coalesce(@location, '') AND x.pallet_no = coalesce(@pallet_no, '') AND x.item_no = p.item_no);
UPDATE stockcount_trx SET count_qty = coalesce(count_qty, 0) + 1, maker = @operator
WHERE record_no = (SELECT x.record_no FROM stockcount_trx x WHERE x.client = @client AND x.stockcount_no = @stockcount_no AND x.location = coalesce(@location, '') AND x.pallet_no = coalesce(@pallet_no, '')
    AND x.item_no = (SELECT value FROM _out WHERE name = 'v_item') ORDER BY x.record_no LIMIT 1) AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Serial ' || coalesce(@serial_no, '') || ' not found.'
  WHEN -2 THEN 'Stock count ' || coalesce(@stockcount_no, '') || ' is not open.' WHEN -3 THEN 'Serial ' || @serial_no || ' is already counted here.' ELSE 'Serial ' || @serial_no || ' counted.' END);
