-- rf3_relocate_relocate_pallet: moves a whole pallet to location @dest_location of its warehouse, with its stock set to grade @grade
-- when given; into a single-pallet location that holds a pallet, or the mobile location of a relocation, it is merged into
-- the pallet there. Row sqlstatus: <0 error, 0 moved.
INSERT OR REPLACE INTO _out VALUES('v_wh', (SELECT warehouse FROM pallet WHERE pallet_no = coalesce(@pallet_no, '')));
INSERT OR REPLACE INTO _out VALUES('v_merge', coalesce((SELECT r.pallet_no FROM relocate_mobile r JOIN pallet p ON p.pallet_no = r.pallet_no
  WHERE r.warehouse = (SELECT value FROM _out WHERE name = 'v_wh') AND r.mobile_location = @dest_location AND r.pallet_no <> @pallet_no AND p.location = @dest_location),
  (SELECT p.pallet_no FROM pallet p JOIN location l ON l.warehouse = p.warehouse AND l.location = p.location
   WHERE p.warehouse = (SELECT value FROM _out WHERE name = 'v_wh') AND p.location = @dest_location AND p.pallet_no <> @pallet_no AND l.pallet_unit = 1 LIMIT 1)));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN (SELECT value FROM _out WHERE name = 'v_wh') IS NULL OR (coalesce(@client, '') <> '' AND NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = @pallet_no AND client = @client)) THEN -1
  WHEN NOT EXISTS(SELECT 1 FROM location WHERE warehouse = (SELECT value FROM _out WHERE name = 'v_wh') AND location = coalesce(@dest_location, '')) THEN -2
  WHEN (SELECT status FROM location WHERE warehouse = (SELECT value FROM _out WHERE name = 'v_wh') AND location = @dest_location) <> 'AVAIL' THEN -3
  ELSE 0 END);
UPDATE stock SET grade = @grade WHERE pallet_no = @pallet_no AND coalesce(@grade, '') <> '' AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE pallet SET location = @dest_location WHERE pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock SET pallet_no = (SELECT value FROM _out WHERE name = 'v_merge') WHERE pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'v_merge') IS NOT NULL AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE serial SET pallet_no = (SELECT value FROM _out WHERE name = 'v_merge') WHERE pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'v_merge') IS NOT NULL AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET pallet_no = (SELECT value FROM _out WHERE name = 'v_merge') WHERE pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'v_merge') IS NOT NULL AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE pallet SET location = '', pl_status = 'MERGED' WHERE pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'v_merge') IS NOT NULL AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', (SELECT value FROM _out WHERE name = 'RETURN'));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN')
  WHEN -1 THEN 'Pallet ' || coalesce(@pallet_no, '') || ' not found.' WHEN -2 THEN 'Location ' || coalesce(@dest_location, '') || ' not found.'
  WHEN -3 THEN 'Location ' || @dest_location || ' is not available.'
  ELSE 'Pallet ' || @pallet_no || CASE WHEN (SELECT value FROM _out WHERE name = 'v_merge') IS NOT NULL THEN ' merged into pallet ' || (SELECT value FROM _out WHERE name = 'v_merge') ELSE ' relocated' END
    || ' in location ' || @dest_location || '.' END);
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
SELECT value AS sqlstatus, (SELECT value FROM _out WHERE name = '@sqlmsg') AS sqlmsg FROM _out WHERE name = 'RETURN';
