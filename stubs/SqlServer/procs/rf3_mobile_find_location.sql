-- rf3_mobile_find_location: the first free MOBILE location of the warehouse (AVAIL, not booked, no pallet in it or booked for a
-- relocation), booked (allocated = 'Y') when @book_flag = 'Y'. RETURN 0 found with @location, -1 none.
INSERT OR REPLACE INTO _out VALUES('@location', coalesce((SELECT l.location FROM location l WHERE l.warehouse = coalesce(@warehouse, '') AND l.zone_type = 'MOBILE' AND l.status = 'AVAIL'
  AND coalesce(l.allocated, 'N') <> 'Y' AND NOT EXISTS(SELECT 1 FROM pallet p WHERE p.warehouse = l.warehouse AND p.location = l.location AND EXISTS(SELECT 1 FROM stock t WHERE t.pallet_no = p.pallet_no AND t.qty > 0))
  AND NOT EXISTS(SELECT 1 FROM relocate_mobile r WHERE r.warehouse = l.warehouse AND r.mobile_location = l.location) ORDER BY l.location LIMIT 1), ''));
UPDATE location SET allocated = 'Y' WHERE warehouse = @warehouse AND location = (SELECT value FROM _out WHERE name = '@location') AND coalesce(@book_flag, 'N') = 'Y';
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN (SELECT value FROM _out WHERE name = '@location') = '' THEN -1 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', (SELECT value FROM _out WHERE name = 'RETURN'));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0 THEN 'MOBILE location ' || (SELECT value FROM _out WHERE name = '@location') || ' found.'
  ELSE 'No free MOBILE locations in ' || coalesce(@warehouse, '') || '.' END);
