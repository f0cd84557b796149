-- rf3_get_product_uom: an item's units of measure (blank @uom: all, lowest first; else that UOM).
SELECT uom, uom_sequence, coalesce(child_uom, '') AS child_uom, coalesce(child_uom_qty, 0) AS child_uom_qty, luom_equivalent, item_height, item_width, item_depth, item_weight, item_volume
FROM product_uom WHERE client = coalesce(@client, '') AND item_no = coalesce(@item_no, '') AND (coalesce(@uom, '') = '' OR uom = @uom) ORDER BY uom_sequence;
