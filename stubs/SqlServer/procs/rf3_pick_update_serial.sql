-- rf3_pick_update_serial: records a serial of the line's item against the sales order (and works order) and puts it on
-- the pack pallet @pallet_no (status P, picked); the qty itself is picked by the following pick call. RETURN <0: not posted.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM serial WHERE client = coalesce(@client, '') AND serial_no = coalesce(@serial_no, '') AND item_no = coalesce(@item_no, '')) THEN -1
  WHEN EXISTS(SELECT 1 FROM serial WHERE client = @client AND serial_no = @serial_no AND coalesce(so_no, '') <> '') THEN -2
  WHEN coalesce(@pallet_no, '') = '' THEN -6
  ELSE 0 END);
UPDATE serial SET so_no = @so_no, pallet_no = @pallet_no, status = 'PICKED', amh_status = 'P'
WHERE client = @client AND serial_no = @serial_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN')
  WHEN -1 THEN 'Serial ' || coalesce(@serial_no, '') || ' of item ' || coalesce(@item_no, '') || ' not found.'
  WHEN -2 THEN 'Serial ' || @serial_no || ' is already picked.'
  WHEN -6 THEN 'No pack pallet given.' ELSE 'Serial ' || @serial_no || ' posted.' END);
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
SELECT value AS sqlstatus, (SELECT value FROM _out WHERE name = '@sqlmsg') AS sqlmsg FROM _out WHERE name = 'RETURN';
