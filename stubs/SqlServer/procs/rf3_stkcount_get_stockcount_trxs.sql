-- rf3_stkcount_get_stockcount_trxs: the lines of a stock count exercise (@count_no 0: not yet counted, -1: all), at most
-- @no_of_trxs rows when > 0; variance = counted - system qty.
SELECT x.record_no, x.location, x.item_no, x.system_qty, x.uom, x.grade, x.batch_no, x.lot_no, x.expiry_date, x.mfg_date, x.item_size, x.item_color, x.item_class,
  x.pallet_no, x.count_no, x.count_qty, x.count_qty - x.system_qty AS variance, x.rec_num, x.warehouse, coalesce(l.zone, '') AS zone,
  coalesce(p.item_description, '') AS item_description, x.owner, x.status, x.remark
FROM stockcount_trx x LEFT JOIN location l ON l.warehouse = x.warehouse AND l.location = x.location LEFT JOIN product p ON p.client = x.client AND p.item_no = x.item_no
WHERE x.client = coalesce(@client, '') AND x.stockcount_no = coalesce(@stockcount_no, '') AND (coalesce(@count_no, -1) < 0 OR x.count_no = @count_no)
ORDER BY x.location, x.pallet_no, x.item_no, x.record_no LIMIT CASE WHEN coalesce(@no_of_trxs, 0) > 0 THEN @no_of_trxs ELSE -1 END;
