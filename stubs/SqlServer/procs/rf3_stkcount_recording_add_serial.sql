-- rf3_stkcount_recording_add_serial: records one serial as counted in @location; given @carton_no it is counted in that carton
-- (and its pallet), with @item_no (which lets a serial new to the warehouse be recorded), @grade and @udf1..3.
-- RETURN -1 no client, -2 stock take not open, -4 serial unknown (and no item of the client given) or already recorded, 0 recorded.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN NOT EXISTS(SELECT 1 FROM client WHERE client = coalesce(@client, '')) THEN -1
  WHEN NOT EXISTS(SELECT 1 FROM stockcount WHERE client = @client AND stockcount_no = coalesce(@stocktake_no, '') AND status = 'OPEN') THEN -2
  WHEN coalesce(@serial_no, '') = '' OR (NOT EXISTS(SELECT 1 FROM serial WHERE client = @client AND serial_no = @serial_no) AND NOT EXISTS(SELECT 1 FROM product WHERE client = @client AND item_no = coalesce(@item_no, '')))
    OR EXISTS(SELECT 1 FROM stockcount_serial WHERE client = @client AND stockcount_no = @stocktake_no AND location = coalesce(@location, '') AND serial_no = @serial_no) THEN -4 ELSE 0 END);
-- The serial's current record (the one not despatched, else any), so a serial with history rows is recorded once.
INSERT INTO stockcount_serial(client, stockcount_no, warehouse, location, pallet_no, carton_no, serial_no, count_no, maker, item_no, grade, udf1, udf2, udf3)
SELECT @client, @stocktake_no, coalesce(@warehouse, ''), coalesce(@location, ''),
  coalesce((SELECT pallet_no FROM carton WHERE client = @client AND carton_no = nullif(@carton_no, '')), CASE WHEN coalesce(@carton_no, '') = '' THEN s.pallet_no END, ''),
  coalesce(nullif(@carton_no, ''), s.carton_no, ''), @serial_no, coalesce(@count_no, 0), @operator,
  coalesce(nullif(@item_no, ''), s.item_no, ''), coalesce(@grade, ''), coalesce(@udf1, ''), coalesce(@udf2, ''), coalesce(@udf3, '')
FROM (SELECT 1) LEFT JOIN (SELECT pallet_no, carton_no, item_no FROM serial WHERE client = @client AND serial_no = @serial_no ORDER BY status = 'DESPATCHED' LIMIT 1) s
WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Client ' || coalesce(@client, '') || ' not found.'
  WHEN -2 THEN 'Stock take ' || coalesce(@stocktake_no, '') || ' is not open.' WHEN -4 THEN 'Serial ' || coalesce(@serial_no, '') || ' unknown or already recorded.' ELSE 'Serial ' || @serial_no || ' recorded.' END);
