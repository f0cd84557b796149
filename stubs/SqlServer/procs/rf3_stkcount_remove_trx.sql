-- rf3_stkcount_remove_trx: takes back counted line @record_no of the client: a line the count added is deleted, an expected line goes back to uncounted.
-- RETURN -103 no such pending line, 0 removed.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN EXISTS(SELECT 1 FROM stockcount_trx WHERE record_no = coalesce(@record_no, 0) AND client = coalesce(@client, '') AND status = 'PENDING') THEN 0 ELSE -103 END);
DELETE FROM stockcount_trx WHERE record_no = @record_no AND client = @client AND status = 'PENDING' AND coalesce(rec_num, 0) = 0 AND coalesce(system_qty, 0) = 0;
UPDATE stockcount_trx SET count_qty = 0, count_no = 0 WHERE record_no = @record_no AND client = @client AND status = 'PENDING';
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN 0 THEN 'Line ' || @record_no || ' removed.' ELSE 'Line ' || coalesce(@record_no, '') || ' not found.' END);
