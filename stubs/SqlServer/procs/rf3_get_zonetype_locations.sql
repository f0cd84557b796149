-- Stand-in for the site's SQL Server WMS database: procedure rf3_get_zonetype_locations
-- (@zone_type, @warehouse, @location_pattern: prefix filter, may be left out).
SELECT location FROM location
 WHERE zone_type = coalesce(@zone_type, '') AND warehouse = coalesce(@warehouse, '')
   AND location LIKE coalesce(@location_pattern, '') || '%'
 ORDER BY location;
