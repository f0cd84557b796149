-- rf3_putaway_get_pallet_putaway_location: the putaway location for a checked-in pallet (blank @client: any client): the one
-- reserved at check-in, else the pick face of its first item, else the first free AVAIL storage location; with the pallet's
-- carton and serial counts. First row: sqlstatus -1 unknown pallet, -2 not checked in; 0 OK, 1 OK but no location found.
SELECT CASE WHEN p.pl_status <> 'CHECK IN' THEN -2 WHEN loc = '' THEN 1 ELSE 0 END AS sqlstatus,
  CASE WHEN p.pl_status <> 'CHECK IN' THEN 'Pallet ' || p.pallet_no || ' is not checked in (status ' || coalesce(p.pl_status, '') || ').'
    WHEN loc = '' THEN 'No free putaway location found.' ELSE 'Putaway to ' || loc || '.' END AS sqlmsg,
  CASE WHEN loc = '' THEN '' ELSE p.warehouse END AS warehouse_to, loc AS location_to,
  (SELECT count(DISTINCT carton_no) FROM stock WHERE pallet_no = p.pallet_no AND coalesce(carton_no, '') <> '' AND qty > 0) AS carton_count,
  (SELECT count(*) FROM serial WHERE pallet_no = p.pallet_no AND amh_status = 'M') AS serial_count
FROM (SELECT q.*, coalesce(nullif(q.assigned_putaway_location, ''),
  (SELECT a.location FROM item_pickarea a JOIN stock t ON t.client = a.client AND t.item_no = a.item_no WHERE t.pallet_no = q.pallet_no AND a.warehouse = q.warehouse AND t.qty > 0 ORDER BY t.rec_num LIMIT 1),
  (SELECT l.location FROM location l WHERE l.warehouse = q.warehouse AND l.status = 'AVAIL' AND l.zone_type = 'STORAGE' AND (SELECT count(*) FROM pallet r WHERE r.warehouse = l.warehouse
     AND r.pallet_no <> q.pallet_no AND (r.location = l.location AND EXISTS(SELECT 1 FROM stock t WHERE t.pallet_no = r.pallet_no AND t.qty > 0)
       OR r.pl_status = 'CHECK IN' AND r.assigned_putaway_location = l.location)) < coalesce(l.pallet_unit, 1) ORDER BY l.location LIMIT 1), '') AS loc
  FROM pallet q WHERE q.pallet_no = coalesce(@pallet_no, '') AND (coalesce(@client, '') = '' OR q.client = @client)) p
UNION ALL
SELECT -1, 'Pallet ' || coalesce(@pallet_no, '') || ' not found.', '', '', 0, 0
WHERE NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = coalesce(@pallet_no, '') AND (coalesce(@client, '') = '' OR client = @client));
