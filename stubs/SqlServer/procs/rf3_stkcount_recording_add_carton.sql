-- rf3_stkcount_recording_add_carton: records a whole carton (each of its serials, or the carton alone) as counted in @location.
-- RETURN -1 no client, -2 stock take not open, -4 carton unknown or already recorded, 0 recorded.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN NOT EXISTS(SELECT 1 FROM client WHERE client = coalesce(@client, '')) THEN -1
  WHEN NOT EXISTS(SELECT 1 FROM stockcount WHERE client = @client AND stockcount_no = coalesce(@stocktake_no, '') AND status = 'OPEN') THEN -2
  WHEN NOT EXISTS(SELECT 1 FROM carton WHERE client = @client AND carton_no = coalesce(@carton_no, '')) OR EXISTS(SELECT 1 FROM stockcount_serial WHERE client = @client AND stockcount_no = @stocktake_no AND location = coalesce(@location, '') AND carton_no = @carton_no) THEN -4 ELSE 0 END);
INSERT INTO stockcount_serial(client, stockcount_no, warehouse, location, pallet_no, carton_no, serial_no, count_no, maker)
SELECT @client, @stocktake_no, coalesce(@warehouse, ''), coalesce(@location, ''), c.pallet_no, c.carton_no, coalesce(s.serial_no, ''), coalesce(@count_no, 0), @operator
FROM carton c LEFT JOIN serial s ON s.client = c.client AND s.carton_no = c.carton_no WHERE c.client = @client AND c.carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Client ' || coalesce(@client, '') || ' not found.'
  WHEN -2 THEN 'Stock take ' || coalesce(@stocktake_no, '') || ' is not open.' WHEN -4 THEN 'Carton ' || coalesce(@carton_no, '') || ' unknown or already recorded.' ELSE 'Carton ' || @carton_no || ' recorded.' END);
