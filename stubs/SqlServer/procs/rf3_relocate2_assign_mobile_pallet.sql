-- rf3_relocate2_assign_mobile_pallet: books a free MOBILE location of @warehouse and a new mobile pallet there for the operator
-- (or returns the one the operator already has). @sqlstatus -1 no free mobile location, 0 assigned.
INSERT OR IGNORE INTO number_series(series, prefix, next_no) VALUES('MOBILE_PALLET', 'MP', 1);
INSERT INTO relocate_mobile(warehouse, operator, mobile_location, pallet_no)
SELECT @warehouse, @operator, l.location, (SELECT prefix || next_no FROM number_series WHERE series = 'MOBILE_PALLET') FROM location l
WHERE l.warehouse = coalesce(@warehouse, '') AND l.zone_type = 'MOBILE' AND l.status = 'AVAIL'
  AND NOT EXISTS(SELECT 1 FROM relocate_mobile r WHERE r.warehouse = l.warehouse AND r.mobile_location = l.location)
  AND NOT EXISTS(SELECT 1 FROM relocate_mobile r WHERE r.warehouse = l.warehouse AND r.operator = coalesce(@operator, ''))
ORDER BY l.location LIMIT 1;
UPDATE number_series SET next_no = next_no + 1 WHERE series = 'MOBILE_PALLET' AND EXISTS(SELECT 1 FROM relocate_mobile WHERE pallet_no = prefix || next_no);
INSERT OR IGNORE INTO pallet(pallet_no, client, warehouse, location, pl_status)
SELECT pallet_no, '', warehouse, mobile_location, 'MOBILE' FROM relocate_mobile WHERE warehouse = @warehouse AND operator = @operator;
INSERT OR REPLACE INTO _out VALUES('@mobile_location', coalesce((SELECT mobile_location FROM relocate_mobile WHERE warehouse = @warehouse AND operator = @operator), ''));
INSERT OR REPLACE INTO _out VALUES('@pallet_no', coalesce((SELECT pallet_no FROM relocate_mobile WHERE warehouse = @warehouse AND operator = @operator), ''));
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CASE WHEN (SELECT value FROM _out WHERE name = '@pallet_no') = '' THEN '-1' ELSE '0' END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = '@pallet_no') = '' THEN 'No free MOBILE locations in ' || coalesce(@warehouse, '') || '.'
  ELSE 'Mobile pallet ' || (SELECT value FROM _out WHERE name = '@pallet_no') || ' in location ' || (SELECT value FROM _out WHERE name = '@mobile_location') || '.' END);
