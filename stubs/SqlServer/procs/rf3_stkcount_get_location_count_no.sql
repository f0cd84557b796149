-- rf3_stkcount_get_location_count_no: the count round a location has reached in the exercise (@count_no, RETURN; 0 not counted yet).
-- RETURN -1 no such location, -2 location not AVAIL.
INSERT OR REPLACE INTO _out VALUES('@count_no', coalesce((SELECT max(count_no) FROM stockcount_trx WHERE client = coalesce(@client, '') AND stockcount_no = coalesce(@stockcount_no, '')
  AND warehouse = coalesce(@warehouse, '') AND location = coalesce(@location, '')), 0));
INSERT OR REPLACE INTO _out VALUES('RETURN', coalesce((SELECT CASE WHEN status = 'AVAIL' THEN (SELECT value FROM _out WHERE name = '@count_no') ELSE -2 END
  FROM location WHERE warehouse = coalesce(@warehouse, '') AND location = coalesce(@location, '')), -1));
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Location ' || coalesce(@location, '') || ' does not exist.'
  WHEN -2 THEN 'Location ' || @location || ' is not in AVAIL status.' ELSE '' END);
