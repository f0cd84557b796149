-- rf3_repack_create_outer_carton: creates an empty outer carton for item/grade on pallet @pallet_no (created at @warehouse/@location
-- when new). RETURN -1 carton no already used, -2 blank carton no or item, -3 pallet/location unknown, 0 created.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN EXISTS(SELECT 1 FROM carton WHERE carton_no = coalesce(@outer_carton_no, '')) THEN -1
  WHEN coalesce(@outer_carton_no, '') = '' OR coalesce(@item_no, '') = '' THEN -2
  WHEN NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = coalesce(@pallet_no, '')) AND NOT EXISTS(SELECT 1 FROM location WHERE warehouse = coalesce(@warehouse, '') AND location = coalesce(@location, '')) THEN -3
  ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT @pallet_no, @client, @warehouse, @location, 'PUTAWAY' WHERE coalesce(@pallet_no, '') <> '' AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO carton(carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no)
SELECT @outer_carton_no, @client, coalesce(@pallet_no, ''), @item_no, NULL, coalesce((SELECT lowest_uom FROM product WHERE client = @client AND item_no = @item_no), ''), 0, ''
WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Carton ' || @outer_carton_no || ' already exists.'
  WHEN -2 THEN 'Outer carton no and item are required.' WHEN -3 THEN 'Location ' || coalesce(@location, '') || ' not found.' ELSE 'Outer carton ' || @outer_carton_no || ' created.' END);
