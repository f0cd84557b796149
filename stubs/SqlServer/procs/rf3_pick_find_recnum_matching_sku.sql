-- rf3_pick_find_recnum_matching_sku: stock records on a pallet of the item a SKU (barcode, or the item no itself) stands for.
SELECT t.rec_num FROM stock t
WHERE t.client = coalesce(@client, '') AND t.pallet_no = coalesce(@pallet_no, '') AND t.qty > 0
  AND (t.item_no = coalesce(@sku_no, '') OR t.item_no IN (SELECT b.item_no FROM product_barcode b WHERE b.client = t.client AND b.barcode_no = coalesce(@sku_no, '')))
ORDER BY t.rec_num;
