-- rf3_stkcount_update_sku_increment_count_no: the next count round for the lines of @location/@pallet_no. RETURN -1 no lines, else lines updated.
UPDATE stockcount_trx SET count_no = coalesce(count_no, 0) + 1 WHERE client = coalesce(@client, '') AND stockcount_no = coalesce(@stockcount_no, '') AND location = coalesce(@location, '') AND pallet_no = coalesce(@pallet_no, '');
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN changes() = 0 THEN -1 ELSE changes() END);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') < 0 THEN 'Stock count ' || coalesce(@stockcount_no, '') || ' has no lines there.' ELSE 'Count no incremented.' END);
