-- rf3_receipt_get_pallet_putaway_location: the putaway location of a receipt pallet: the one already reserved, else the pick
-- face of its first item, else the first free AVAIL storage location of its warehouse (reserved for a checked-in pallet).
-- RETURN 0 found, -1 none / not a pallet of the receipt; @zone_to/@warehouse_to/@location_to, @sqlmsg.
INSERT OR REPLACE INTO _out SELECT '@location_to', coalesce(nullif(p.assigned_putaway_location, ''),
  (SELECT a.location FROM item_pickarea a JOIN stock t ON t.client = a.client AND t.item_no = a.item_no WHERE t.pallet_no = p.pallet_no AND a.warehouse = p.warehouse AND t.qty > 0 ORDER BY t.rec_num LIMIT 1),
  (SELECT l.location FROM location l WHERE l.warehouse = p.warehouse AND l.status = 'AVAIL' AND l.zone_type = 'STORAGE' AND (SELECT count(*) FROM pallet q WHERE q.warehouse = l.warehouse
     AND q.pallet_no <> p.pallet_no AND (q.location = l.location AND EXISTS(SELECT 1 FROM stock t WHERE t.pallet_no = q.pallet_no AND t.qty > 0)
       OR q.pl_status = 'CHECK IN' AND q.assigned_putaway_location = l.location)) < coalesce(l.pallet_unit, 1) ORDER BY l.location LIMIT 1), '')
FROM pallet p WHERE p.pallet_no = coalesce(@pallet_no, '') AND p.client = coalesce(@client, '') AND (coalesce(@receipt_no, '') = '' OR p.receipt_no = @receipt_no);
UPDATE pallet SET assigned_putaway_location = (SELECT value FROM _out WHERE name = '@location_to') WHERE pallet_no = @pallet_no AND pl_status = 'CHECK IN'
  AND (SELECT value FROM _out WHERE name = '@location_to') <> '';
INSERT OR REPLACE INTO _out VALUES('@warehouse_to', CASE WHEN coalesce((SELECT value FROM _out WHERE name = '@location_to'), '') = '' THEN '' ELSE (SELECT warehouse FROM pallet WHERE pallet_no = @pallet_no) END);
INSERT OR REPLACE INTO _out VALUES('@zone_to', coalesce((SELECT zone FROM location WHERE warehouse = (SELECT value FROM _out WHERE name = '@warehouse_to') AND location = (SELECT value FROM _out WHERE name = '@location_to')), ''));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN coalesce((SELECT value FROM _out WHERE name = '@location_to'), '') = '' THEN -1 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@location_to', coalesce((SELECT value FROM _out WHERE name = '@location_to'), ''));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0 THEN '' ELSE 'No putaway location found for pallet ' || coalesce(@pallet_no, '') || '.' END);
