-- rf3_relocate_check_location_status: whether a location can take a relocation, and its zone. RETURN -1 not found, -2 not AVAIL, 0 usable.
INSERT OR REPLACE INTO _out VALUES('RETURN', coalesce((SELECT CASE WHEN status = 'AVAIL' THEN 0 ELSE -2 END FROM location WHERE warehouse = coalesce(@warehouse, '') AND location = coalesce(@location, '')), -1));
INSERT OR REPLACE INTO _out VALUES('@zone', coalesce((SELECT zone FROM location WHERE warehouse = @warehouse AND location = @location), ''));
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', (SELECT value FROM _out WHERE name = 'RETURN'));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Location ' || coalesce(@location, '') || ' not found.'
  WHEN -2 THEN 'Location ' || @location || ' is not available.' ELSE '' END);
