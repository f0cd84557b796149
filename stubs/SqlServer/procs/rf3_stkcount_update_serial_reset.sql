-- rf3_stkcount_update_serial_reset: counted qty back to zero and counted serials cleared for @location/@pallet_no. RETURN -1 no lines, else lines reset.
DELETE FROM stockcount_serial WHERE client = coalesce(@client, '') AND stockcount_no = coalesce(@stockcount_no, '') AND location = coalesce(@location, '') AND pallet_no = coalesce(@pallet_no, '');
UPDATE stockcount_trx SET count_qty = 0 WHERE client = coalesce(@client, '') AND stockcount_no = coalesce(@stockcount_no, '') AND location = coalesce(@location, '') AND pallet_no = coalesce(@pallet_no, '');
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN changes() = 0 THEN -1 ELSE changes() END);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') < 0 THEN 'Stock count ' || coalesce(@stockcount_no, '') || ' has no lines there.' ELSE 'All count trxs for pallet ' || coalesce(@pallet_no, '') || ' in location ' || coalesce(@location, '') || ' reset to zero.' END);
