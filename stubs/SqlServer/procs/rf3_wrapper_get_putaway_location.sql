-- rf3_wrapper_get_putaway_location: the putaway location of a pallet (@pallet: the pallet no, which the relocate screen sends
-- with one trailing character appended): the one reserved, else the first free AVAIL storage location of its warehouse.
-- RETURN 0 found, -1 none; @zone_to/@warehouse_to/@location_to.
INSERT OR REPLACE INTO _out SELECT '@location_to', coalesce(nullif(p.assigned_putaway_location, ''),
  (SELECT l.location FROM location l WHERE l.warehouse = p.warehouse AND l.status = 'AVAIL' AND l.zone_type = 'STORAGE' AND l.location <> coalesce(p.location, '')
     AND (SELECT count(*) FROM pallet q WHERE q.warehouse = l.warehouse AND q.pallet_no <> p.pallet_no AND (q.location = l.location AND EXISTS(SELECT 1 FROM stock t WHERE t.pallet_no = q.pallet_no AND t.qty > 0)
       OR q.pl_status = 'CHECK IN' AND q.assigned_putaway_location = l.location)) < coalesce(l.pallet_unit, 1) ORDER BY l.location LIMIT 1), '')
FROM pallet p WHERE (coalesce(@client, '') = '' OR p.client = @client) AND p.pallet_no IN (coalesce(@pallet, ''), substr(coalesce(@pallet, ''), 1, length(coalesce(@pallet, '')) - 1))
ORDER BY p.pallet_no = @pallet DESC LIMIT 1;
INSERT OR REPLACE INTO _out VALUES('@location_to', coalesce((SELECT value FROM _out WHERE name = '@location_to'), ''));
INSERT OR REPLACE INTO _out VALUES('@warehouse_to', CASE WHEN (SELECT value FROM _out WHERE name = '@location_to') = '' THEN '' ELSE (SELECT warehouse FROM pallet
  WHERE pallet_no IN (@pallet, substr(@pallet, 1, length(@pallet) - 1)) ORDER BY pallet_no = @pallet DESC LIMIT 1) END);
INSERT OR REPLACE INTO _out VALUES('@zone_to', coalesce((SELECT zone FROM location WHERE warehouse = (SELECT value FROM _out WHERE name = '@warehouse_to') AND location = (SELECT value FROM _out WHERE name = '@location_to')), ''));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN (SELECT value FROM _out WHERE name = '@location_to') = '' THEN -1 ELSE 0 END);
