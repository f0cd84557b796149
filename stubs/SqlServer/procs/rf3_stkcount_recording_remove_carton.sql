-- rf3_stkcount_recording_remove_carton: takes a recorded carton (and its serials) off the count of @location.
-- RETURN -1 no client, -2 stock take not open, -4 carton not recorded there, 0 removed.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN NOT EXISTS(SELECT 1 FROM client WHERE client = coalesce(@client, '')) THEN -1
  WHEN NOT EXISTS(SELECT 1 FROM stockcount WHERE client = @client AND stockcount_no = coalesce(@stocktake_no, '') AND status = 'OPEN') THEN -2
  WHEN NOT EXISTS(SELECT 1 FROM stockcount_serial WHERE client = @client AND stockcount_no = @stocktake_no AND location = coalesce(@location, '') AND carton_no = coalesce(@carton_no, '')) THEN -4 ELSE 0 END);
DELETE FROM stockcount_serial WHERE client = @client AND stockcount_no = @stocktake_no AND location = coalesce(@location, '') AND carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Client ' || coalesce(@client, '') || ' not found.'
  WHEN -2 THEN 'Stock take ' || coalesce(@stocktake_no, '') || ' is not open.' WHEN -4 THEN 'Carton ' || coalesce(@carton_no, '') || ' is not recorded in ' || coalesce(@location, '') || '.' ELSE 'Carton ' || @carton_no || ' removed.' END);
