-- rf3_despatch_repack_carton: moves one carton's picked lines and serials from despatch pallet @source_pallet_no to @dest_pallet_no
-- (created beside the source when new). RETURN -1 carton not on the source pallet, -2 no destination, 0 moved.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM carton WHERE client = coalesce(@client, '') AND carton_no = coalesce(@carton_no, '') AND pallet_no = coalesce(@source_pallet_no, '')) THEN -1
  WHEN coalesce(@dest_pallet_no, '') = '' OR @dest_pallet_no = @source_pallet_no THEN -2 ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT @dest_pallet_no, client, warehouse, location, pl_status FROM pallet WHERE pallet_no = @source_pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE despatch_detail SET pallet_no = @dest_pallet_no WHERE client = @client AND pallet_no = @source_pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0
  AND (serial_no IN (SELECT serial_no FROM serial WHERE client = @client AND carton_no = @carton_no) OR rec_num = (SELECT rec_num FROM carton WHERE client = @client AND carton_no = @carton_no));
UPDATE serial SET pallet_no = @dest_pallet_no WHERE client = @client AND carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET pallet_no = @dest_pallet_no WHERE client = @client AND carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Carton ' || coalesce(@carton_no, '') || ' is not on pallet ' || coalesce(@source_pallet_no, '') || '.'
  WHEN -2 THEN 'Give another destination pallet.' ELSE 'Carton ' || @carton_no || ' moved to pallet ' || @dest_pallet_no || '.' END);
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
