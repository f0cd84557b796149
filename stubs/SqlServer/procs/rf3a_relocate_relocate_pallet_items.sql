-- rf3a_relocate_relocate_pallet_items: moves everything on pallet @source_pallet_no (stock records, cartons, serials) onto pallet
-- @dest_pallet_no, created at @dest_warehouse/@dest_location when new. @sqlstatus <0 error, 0 moved.
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CASE
  WHEN NOT EXISTS(SELECT 1 FROM stock WHERE client = coalesce(@client, '') AND pallet_no = coalesce(@source_pallet_no, '') AND qty > 0) THEN -1
  WHEN coalesce(@dest_pallet_no, '') = '' OR @dest_pallet_no = @source_pallet_no THEN -2
  WHEN NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @dest_pallet_no) AND NOT EXISTS(SELECT 1 FROM location WHERE warehouse = coalesce(@dest_warehouse, '') AND location = coalesce(@dest_location, '')) THEN -3
  ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT @dest_pallet_no, @client, @dest_warehouse, @dest_location, 'PUTAWAY' WHERE (SELECT value FROM _out WHERE name = '@sqlstatus') = 0;
UPDATE stock SET pallet_no = @dest_pallet_no WHERE client = @client AND pallet_no = @source_pallet_no AND (SELECT value FROM _out WHERE name = '@sqlstatus') = 0;
UPDATE serial SET pallet_no = @dest_pallet_no WHERE client = @client AND pallet_no = @source_pallet_no AND (SELECT value FROM _out WHERE name = '@sqlstatus') = 0;
UPDATE carton SET pallet_no = @dest_pallet_no WHERE client = @client AND pallet_no = @source_pallet_no AND (SELECT value FROM _out WHERE name = '@sqlstatus') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = '@sqlstatus') WHEN -1 THEN 'Pallet ' || coalesce(@source_pallet_no, '') || ' holds no stock.'
  WHEN -2 THEN 'Give another destination pallet.' WHEN -3 THEN 'Location ' || coalesce(@dest_location, '') || ' not found.'
  ELSE 'Pallet ' || @source_pallet_no || ' moved onto pallet ' || @dest_pallet_no || '.' END);
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
