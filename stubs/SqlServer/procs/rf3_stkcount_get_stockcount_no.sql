-- rf3_stkcount_get_stockcount_no: the open stock count exercise of @count_type (CYCLECOUNT when blank) for the client and warehouse.
SELECT stockcount_no, blind_count_flag, coalesce(count_no, 0) AS count_no FROM stockcount
WHERE client = coalesce(@client, '') AND warehouse = coalesce(@warehouse, '') AND count_type = coalesce(nullif(@count_type, ''), 'CYCLECOUNT') AND status = 'OPEN'
ORDER BY stockcount_no DESC LIMIT 1;
INSERT OR REPLACE INTO _out VALUES('@stockcount_no', coalesce((SELECT stockcount_no FROM stockcount WHERE client = coalesce(@client, '') AND warehouse = coalesce(@warehouse, '')
  AND count_type = coalesce(nullif(@count_type, ''), 'CYCLECOUNT') AND status = 'OPEN' ORDER BY stockcount_no DESC LIMIT 1), ''));
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', '0');
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', '');
