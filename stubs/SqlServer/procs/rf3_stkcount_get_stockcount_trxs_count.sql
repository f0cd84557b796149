-- rf3_stkcount_get_stockcount_trxs_count: RETURN = number of lines of the stock count exercise.
INSERT OR REPLACE INTO _out VALUES('RETURN', (SELECT count(*) FROM stockcount_trx WHERE client = coalesce(@client, '') AND stockcount_no = coalesce(@stockcount_no, '')));
