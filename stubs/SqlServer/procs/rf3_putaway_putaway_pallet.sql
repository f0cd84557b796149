-- rf3_putaway_putaway_pallet: puts a checked-in pallet (blank @client: any client) into a location: the pallet and its stock
-- and serials move there and the pallet becomes PUTAWAY. When the location is full and holds one pallet of the same client,
-- the stock is merged onto that pallet (this pallet becomes MERGED). First row: sqlstatus -1 unknown pallet, -2 not checked
-- in, -3 location not usable, -4 location full; 0 put away, 1 merged.
INSERT OR REPLACE INTO _out VALUES('merge', (SELECT min(q.pallet_no) FROM pallet q WHERE q.warehouse = coalesce(@warehouse_to, '') AND q.location = coalesce(@location_to, '')
  AND q.pallet_no <> coalesce(@pallet_no, '') AND EXISTS(SELECT 1 FROM stock t WHERE t.pallet_no = q.pallet_no AND t.qty > 0)));
INSERT OR REPLACE INTO _out VALUES('s', CASE
  WHEN NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = coalesce(@pallet_no, '') AND (coalesce(@client, '') = '' OR client = @client)) THEN -1
  WHEN (SELECT pl_status FROM pallet WHERE pallet_no = @pallet_no) <> 'CHECK IN' THEN -2
  WHEN NOT EXISTS(SELECT 1 FROM location WHERE warehouse = coalesce(@warehouse_to, '') AND location = coalesce(@location_to, '') AND status = 'AVAIL') THEN -3
  WHEN (SELECT count(*) FROM pallet q WHERE q.warehouse = @warehouse_to AND q.location = @location_to AND q.pallet_no <> @pallet_no AND EXISTS(SELECT 1 FROM stock t WHERE t.pallet_no = q.pallet_no AND t.qty > 0))
    < (SELECT coalesce(pallet_unit, 1) FROM location WHERE warehouse = @warehouse_to AND location = @location_to) THEN 0
  WHEN (SELECT count(*) FROM pallet q WHERE q.warehouse = @warehouse_to AND q.location = @location_to AND q.pallet_no <> @pallet_no AND EXISTS(SELECT 1 FROM stock t WHERE t.pallet_no = q.pallet_no AND t.qty > 0)) = 1
    AND (SELECT client FROM pallet WHERE pallet_no = (SELECT value FROM _out WHERE name = 'merge')) = (SELECT client FROM pallet WHERE pallet_no = @pallet_no) THEN 1
  ELSE -4 END);
INSERT OR REPLACE INTO _out VALUES('to', CASE WHEN (SELECT value FROM _out WHERE name = 's') = 1 THEN (SELECT value FROM _out WHERE name = 'merge') ELSE @pallet_no END);
UPDATE stock SET pallet_no = (SELECT value FROM _out WHERE name = 'to'), warehouse = @warehouse_to, location = @location_to WHERE pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 's') >= 0;
UPDATE serial SET pallet_no = (SELECT value FROM _out WHERE name = 'to'), warehouse = @warehouse_to, location = @location_to WHERE pallet_no = @pallet_no AND amh_status = 'M' AND (SELECT value FROM _out WHERE name = 's') >= 0;
UPDATE carton SET pallet_no = (SELECT value FROM _out WHERE name = 'to') WHERE pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 's') >= 0;
UPDATE pallet SET warehouse = @warehouse_to, location = CASE WHEN (SELECT value FROM _out WHERE name = 's') = 1 THEN '' ELSE @location_to END, assigned_putaway_location = '',
  pl_status = CASE WHEN (SELECT value FROM _out WHERE name = 's') = 1 THEN 'MERGED' ELSE 'PUTAWAY' END WHERE pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 's') >= 0;
SELECT value AS sqlstatus, CASE value WHEN 0 THEN 'Pallet ' || @pallet_no || ' put away to ' || @location_to || '.'
  WHEN 1 THEN 'Pallet ' || @pallet_no || ' merged into pallet ' || (SELECT value FROM _out WHERE name = 'merge') || ' at ' || @location_to || '.'
  WHEN -1 THEN 'Pallet ' || coalesce(@pallet_no, '') || ' not found.' WHEN -2 THEN 'Pallet ' || @pallet_no || ' is not checked in.'
  WHEN -3 THEN 'Location ' || coalesce(@location_to, '') || ' is not an available location of warehouse ' || coalesce(@warehouse_to, '') || '.'
  ELSE 'Location ' || @location_to || ' is full.' END AS sqlmsg FROM _out WHERE name = 's';
