-- rf3_stkcount_get_pallet_stockcount_location: where (warehouse, location) a pallet has already been counted in the exercise; no row if nowhere.
SELECT warehouse, location FROM stockcount_trx
WHERE client = coalesce(@client, '') AND stockcount_no = coalesce(@stockcount_no, '') AND pallet_no = coalesce(@pallet_no, '') AND (count_no > 0 OR count_qty > 0)
ORDER BY record_no LIMIT 1;
