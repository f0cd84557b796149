-- rf3_calc_whole_loose: converts @in_qty of @in_uom into whole @whole_uom units plus the loose rest in @loose_uom, and into
-- the lowest UOM (@luom_uom/@luom_qty). A blank @whole_uom is the item's largest UOM, a blank @loose_uom its lowest.
-- RETURN -1 when the item or a UOM is unknown.
INSERT OR REPLACE INTO _out VALUES('@luom_uom', (SELECT lowest_uom FROM product WHERE client = coalesce(@client, '') AND item_no = coalesce(@item_no, '')));
INSERT OR REPLACE INTO _out VALUES('@whole_uom', coalesce(nullif(@whole_uom, ''), (SELECT uom FROM product_uom WHERE client = @client AND item_no = @item_no ORDER BY uom_sequence DESC LIMIT 1)));
INSERT OR REPLACE INTO _out VALUES('@loose_uom', coalesce(nullif(@loose_uom, ''), (SELECT value FROM _out WHERE name = '@luom_uom')));
INSERT OR REPLACE INTO _out VALUES('ein', (SELECT luom_equivalent FROM product_uom WHERE client = @client AND item_no = @item_no AND uom = coalesce(@in_uom, '')));
INSERT OR REPLACE INTO _out VALUES('ewhole', (SELECT luom_equivalent FROM product_uom WHERE client = @client AND item_no = @item_no AND uom = (SELECT value FROM _out WHERE name = '@whole_uom')));
INSERT OR REPLACE INTO _out VALUES('eloose', (SELECT luom_equivalent FROM product_uom WHERE client = @client AND item_no = @item_no AND uom = (SELECT value FROM _out WHERE name = '@loose_uom')));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN (SELECT count(*) FROM _out WHERE name IN ('@luom_uom', 'ein', 'ewhole', 'eloose') AND coalesce(value, 0) <> 0) < 4 THEN -1 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@luom_qty', coalesce(@in_qty, 0) * coalesce((SELECT value FROM _out WHERE name = 'ein'), 0));
INSERT OR REPLACE INTO _out VALUES('@whole_qty', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0
  THEN CAST((SELECT value FROM _out WHERE name = '@luom_qty') / (SELECT value FROM _out WHERE name = 'ewhole') AS INTEGER) ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@loose_qty', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0
  THEN ((SELECT value FROM _out WHERE name = '@luom_qty') - (SELECT value FROM _out WHERE name = '@whole_qty') * (SELECT value FROM _out WHERE name = 'ewhole')) / (SELECT value FROM _out WHERE name = 'eloose') ELSE 0 END);
