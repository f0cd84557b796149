-- rf3_receipt_get_carton_putaway_location: where to put a received carton: the pick face of its item in the pallet's
-- warehouse, else the first AVAIL storage location with room for a pallet. RETURN 0 found, -1 none; outputs as the others.
INSERT OR REPLACE INTO _out SELECT '@location_to', coalesce(
  (SELECT a.location FROM item_pickarea a WHERE a.client = t.client AND a.item_no = t.item_no AND a.warehouse = p.warehouse ORDER BY a.location LIMIT 1),
  (SELECT l.location FROM location l WHERE l.warehouse = p.warehouse AND l.status = 'AVAIL' AND l.zone_type = 'STORAGE' AND (SELECT count(*) FROM pallet q WHERE q.warehouse = l.warehouse
     AND q.pallet_no <> p.pallet_no AND (q.location = l.location AND EXISTS(SELECT 1 FROM stock s WHERE s.pallet_no = q.pallet_no AND s.qty > 0)
       OR q.pl_status = 'CHECK IN' AND q.assigned_putaway_location = l.location)) < coalesce(l.pallet_unit, 1) ORDER BY l.location LIMIT 1), '')
FROM stock t JOIN pallet p ON p.pallet_no = t.pallet_no WHERE t.client = coalesce(@client, '') AND t.carton_no = coalesce(@carton_no, '')
  AND (coalesce(@pallet_no, '') = '' OR t.pallet_no = @pallet_no) ORDER BY t.rec_num LIMIT 1;
INSERT OR REPLACE INTO _out VALUES('@location_to', coalesce((SELECT value FROM _out WHERE name = '@location_to'), ''));
INSERT OR REPLACE INTO _out VALUES('@warehouse_to', CASE WHEN (SELECT value FROM _out WHERE name = '@location_to') = '' THEN ''
  ELSE (SELECT p.warehouse FROM stock t JOIN pallet p ON p.pallet_no = t.pallet_no WHERE t.client = @client AND t.carton_no = @carton_no LIMIT 1) END);
INSERT OR REPLACE INTO _out VALUES('@zone_to', coalesce((SELECT zone FROM location WHERE warehouse = (SELECT value FROM _out WHERE name = '@warehouse_to') AND location = (SELECT value FROM _out WHERE name = '@location_to')), ''));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN (SELECT value FROM _out WHERE name = '@location_to') = '' THEN -1 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0 THEN '' ELSE 'No putaway location found for carton ' || coalesce(@carton_no, '') || '.' END);
