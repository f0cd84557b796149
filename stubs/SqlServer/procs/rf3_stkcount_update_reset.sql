-- rf3_stkcount_update_reset: counted qty and count round back to zero for every pending line of the exercise. RETURN: lines reset.
UPDATE stockcount_trx SET count_qty = 0, count_no = 0 WHERE client = coalesce(@client, '') AND stockcount_no = coalesce(@stockcount_no, '') AND status = 'PENDING';
INSERT OR REPLACE INTO _out VALUES('RETURN', changes());
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', '0');
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', 'Count qtys reset to zero.');
