-- rf3_stkcount_recording_stop_exercise: closes the stock take. RETURN -2 not open, 0 closed.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN EXISTS(SELECT 1 FROM stockcount WHERE client = coalesce(@client, '') AND stockcount_no = coalesce(@stocktake_no, '') AND status = 'OPEN') THEN 0 ELSE -2 END);
UPDATE stockcount SET status = 'CLOSED' WHERE client = @client AND stockcount_no = @stocktake_no;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -2 THEN 'Stock take ' || coalesce(@stocktake_no, '') || ' is not open.' ELSE 'Stock take ' || @stocktake_no || ' closed.' END);
