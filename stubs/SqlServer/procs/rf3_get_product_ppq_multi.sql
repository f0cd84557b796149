-- rf3_get_product_ppq_multi: an item's PPQ packings with their outer/inner/lowest UOM breakdown.
SELECT ppq_code, ppq_qty, outer_uom, inner_uom, lowest_uom, inner_count, lowest_count FROM product_ppq
WHERE client = coalesce(@client, '') AND item_no = coalesce(@item_no, '') ORDER BY ppq_code;
