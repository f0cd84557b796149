-- rf3_stkcount_recording_remove_serial: takes a recorded serial off the count of @location.
-- RETURN -1 no client, -2 stock take not open, -4 serial not recorded there, 0 removed.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN NOT EXISTS(SELECT 1 FROM client WHERE client = coalesce(@client, '')) THEN -1
  WHEN NOT EXISTS(SELECT 1 FROM stockcount WHERE client = @client AND stockcount_no = coalesce(@stocktake_no, '') AND status = 'OPEN') THEN -2
  WHEN NOT EXISTS(SELECT 1 FROM stockcount_serial WHERE client = @client AND stockcount_no = @stocktake_no AND location = coalesce(@location, '') AND serial_no = coalesce(@serial_no, '')) THEN -4 ELSE 0 END);
DELETE FROM stockcount_serial WHERE client = @client AND stockcount_no = @stocktake_no AND location = coalesce(@location, '') AND serial_no = @serial_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Client ' || coalesce(@client, '') || ' not found.'
  WHEN -2 THEN 'Stock take ' || coalesce(@stocktake_no, '') || ' is not open.' WHEN -4 THEN 'Serial ' || coalesce(@serial_no, '') || ' is not recorded in ' || coalesce(@location, '') || '.' ELSE 'Serial ' || @serial_no || ' removed.' END);
