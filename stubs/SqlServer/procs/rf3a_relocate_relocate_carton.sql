-- rf3a_relocate_relocate_carton: moves a whole carton (its stock records and serials) onto pallet @dest_pallet_no, created at
-- @dest_pallet_location (the carton's warehouse) when @create_dest_pallet = 'Y'; stock set to grade @grade when given.
-- Row sqlstatus: <0 error, 0 moved.
INSERT OR REPLACE INTO _out VALUES('v_wh', (SELECT p.warehouse FROM carton c JOIN pallet p ON p.pallet_no = c.pallet_no WHERE c.client = coalesce(@client, '') AND c.carton_no = coalesce(@source_carton_no, '')));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM carton WHERE client = coalesce(@client, '') AND carton_no = coalesce(@source_carton_no, '')) THEN -1
  WHEN coalesce(@create_dest_pallet, 'N') <> 'Y' AND NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = coalesce(@dest_pallet_no, '')) THEN -2
  WHEN coalesce(@create_dest_pallet, 'N') = 'Y' AND NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = coalesce(@dest_pallet_no, ''))
    AND NOT EXISTS(SELECT 1 FROM location WHERE warehouse = (SELECT value FROM _out WHERE name = 'v_wh') AND location = coalesce(@dest_pallet_location, '')) THEN -3
  WHEN coalesce(@dest_pallet_no, '') = '' THEN -4
  ELSE 0 END);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT @dest_pallet_no, @client, (SELECT value FROM _out WHERE name = 'v_wh'), @dest_pallet_location, 'PUTAWAY' WHERE coalesce(@create_dest_pallet, 'N') = 'Y' AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock SET pallet_no = @dest_pallet_no, grade = coalesce(nullif(@grade, ''), grade) WHERE client = @client AND carton_no = @source_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE serial SET pallet_no = @dest_pallet_no WHERE client = @client AND carton_no = @source_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET pallet_no = @dest_pallet_no WHERE client = @client AND carton_no = @source_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
SELECT value AS sqlstatus, CASE value WHEN -1 THEN 'Carton ' || coalesce(@source_carton_no, '') || ' not found.' WHEN -2 THEN 'Pallet ' || coalesce(@dest_pallet_no, '') || ' not found.'
  WHEN -3 THEN 'Location ' || coalesce(@dest_pallet_location, '') || ' not found.' WHEN -4 THEN 'No destination pallet given.'
  ELSE 'Carton ' || @source_carton_no || ' relocated to pallet ' || @dest_pallet_no || '.' END AS sqlmsg FROM _out WHERE name = 'RETURN';
