-- rf3_stkcount_update_trx: records the counted qty of one stock count line (its count round goes up). RETURN -103 no such line, -107 no qty, 0 done.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM stockcount_trx WHERE record_no = CAST(coalesce(@record_no, '0') AS INTEGER) AND client = coalesce(@client, '')) THEN -103
  WHEN trim(coalesce(@count_qty, '')) = '' THEN -107 ELSE 0 END);
UPDATE stockcount_trx SET count_qty = CAST(@count_qty AS REAL), count_no = coalesce(count_no, 0) + 1, maker = @operator
WHERE record_no = CAST(@record_no AS INTEGER) AND client = @client AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -103 THEN 'Stock count line ' || coalesce(@record_no, '') || ' not found.'
  WHEN -107 THEN 'Count qty is blank.' ELSE 'Count updated.' END);
