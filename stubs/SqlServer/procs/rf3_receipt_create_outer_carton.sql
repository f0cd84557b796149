-- rf3_receipt_create_outer_carton: creates an empty outer carton for item/grade on a receipt pallet (the pallet, when new, at
-- @warehouse/@location = the receipt station). RETURN -1 carton no already used, -2 blank carton no or item, 0 created.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN EXISTS(SELECT 1 FROM carton WHERE carton_no = coalesce(@outer_carton_no, '')) THEN -1
  WHEN coalesce(@outer_carton_no, '') = '' OR coalesce(@item_no, '') = '' THEN -2 ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status, assigned_putaway_location, receipt_no)
SELECT @pallet_no, @client, coalesce(@warehouse, ''), coalesce(@location, ''), 'DATA ENTRY', '', '' WHERE coalesce(@pallet_no, '') <> '' AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT INTO carton(carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no)
SELECT @outer_carton_no, @client, coalesce(@pallet_no, ''), @item_no, NULL, coalesce((SELECT lowest_uom FROM product WHERE client = @client AND item_no = @item_no), ''), 0, ''
WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Carton ' || @outer_carton_no || ' already exists.'
  WHEN -2 THEN 'Outer carton no and item are required.' ELSE 'Outer carton ' || @outer_carton_no || ' created.' END);
