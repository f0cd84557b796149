-- rf3_repack_add_inner_carton_to_outer_carton: packs an inner carton (its stock and serials) into an outer carton: onto the outer
-- carton's pallet, adding its qty; its serials go into the outer carton (their stock records stay the inner carton's).
-- RETURN -1 unknown carton, -2 other item, -3 inner already in an outer carton, 0 packed.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM carton WHERE client = coalesce(@client, '') AND carton_no = coalesce(@inner_carton_no, ''))
    OR NOT EXISTS(SELECT 1 FROM carton WHERE client = @client AND carton_no = coalesce(@outer_carton_no, '')) THEN -1
  WHEN (SELECT item_no FROM carton WHERE carton_no = @inner_carton_no) IS NOT (SELECT item_no FROM carton WHERE carton_no = @outer_carton_no) THEN -2
  WHEN coalesce((SELECT outer_carton_no FROM carton WHERE carton_no = @inner_carton_no), '') <> '' THEN -3 ELSE 0 END);
UPDATE stock SET pallet_no = (SELECT pallet_no FROM carton WHERE carton_no = @outer_carton_no) WHERE client = @client AND carton_no = @inner_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE serial SET pallet_no = (SELECT pallet_no FROM carton WHERE carton_no = @outer_carton_no), carton_no = @outer_carton_no WHERE client = @client AND carton_no = @inner_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET qty = qty + (SELECT qty FROM carton WHERE carton_no = @inner_carton_no) WHERE carton_no = @outer_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET outer_carton_no = @outer_carton_no, pallet_no = (SELECT pallet_no FROM carton WHERE carton_no = @outer_carton_no) WHERE carton_no = @inner_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Carton not found.' WHEN -2 THEN 'Inner carton ' || @inner_carton_no || ' holds another item.'
  WHEN -3 THEN 'Inner carton ' || @inner_carton_no || ' is already in outer carton ' || (SELECT outer_carton_no FROM carton WHERE carton_no = @inner_carton_no) || '.' ELSE 'Inner carton ' || @inner_carton_no || ' added.' END);
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
