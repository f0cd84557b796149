-- rf3_stkcount_start_recording: opens recording of @location in the stock take: @count_no = the exercise's count round.
-- RETURN -1 no client, -2 stock take not open, 0 started.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN NOT EXISTS(SELECT 1 FROM client WHERE client = coalesce(@client, '')) THEN -1
  WHEN NOT EXISTS(SELECT 1 FROM stockcount WHERE client = @client AND stockcount_no = coalesce(@stocktake_no, '') AND status = 'OPEN') THEN -2 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@count_no', coalesce((SELECT count_no FROM stockcount WHERE client = @client AND stockcount_no = @stocktake_no), 0));
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Client ' || coalesce(@client, '') || ' not found.'
  WHEN -2 THEN 'Stock take ' || coalesce(@stocktake_no, '') || ' is not open.' ELSE 'Recording started.' END);
