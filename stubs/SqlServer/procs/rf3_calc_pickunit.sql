-- rf3_calc_pickunit: splits @in_qty of @in_uom into whole pick units (the largest UOM of the item that the qty fills at least
-- once) and the rest in the lowest UOM. RETURN -1 when the item or @in_uom is unknown.
INSERT OR REPLACE INTO _out VALUES('luom', coalesce(@in_qty, 0) * (SELECT luom_equivalent FROM product_uom WHERE client = coalesce(@client, '') AND item_no = coalesce(@item_no, '') AND uom = coalesce(@in_uom, '')));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN (SELECT value FROM _out WHERE name = 'luom') IS NULL THEN -1 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@pu_uom', coalesce((SELECT uom FROM product_uom WHERE client = @client AND item_no = @item_no AND luom_equivalent > 0
  AND luom_equivalent <= (SELECT value FROM _out WHERE name = 'luom') ORDER BY uom_sequence DESC LIMIT 1), ''));
INSERT OR REPLACE INTO _out VALUES('@pu_qty', coalesce(CAST((SELECT value FROM _out WHERE name = 'luom') / (SELECT luom_equivalent FROM product_uom WHERE client = @client AND item_no = @item_no
  AND uom = (SELECT value FROM _out WHERE name = '@pu_uom')) AS INTEGER), 0));
INSERT OR REPLACE INTO _out VALUES('@pu_rem_uom', coalesce((SELECT lowest_uom FROM product WHERE client = @client AND item_no = @item_no), ''));
INSERT OR REPLACE INTO _out VALUES('@pu_rem_qty', coalesce((SELECT value FROM _out WHERE name = 'luom') - (SELECT value FROM _out WHERE name = '@pu_qty')
  * coalesce((SELECT luom_equivalent FROM product_uom WHERE client = @client AND item_no = @item_no AND uom = (SELECT value FROM _out WHERE name = '@pu_uom')), 0), 0));
