-- rf3_get_product_ppq: an item's pack-per-quantity packings.
SELECT ppq_code, ppq_packing, ppq_qty FROM product_ppq WHERE client = coalesce(@client, '') AND item_no = coalesce(@item_no, '') ORDER BY ppq_code;
