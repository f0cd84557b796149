-- Stand-in for the site's SQL Server WMS database: procedure rf3_get_zonetype_locations
-- (@zone_type: blank for every location of the warehouse, @warehouse, @location_pattern: prefix filter, may be left out).
SELECT location FROM location
 WHERE (coalesce(@zone_type, '') = '' OR zone_type = @zone_type) AND warehouse = coalesce(@warehouse, '')
   AND location LIKE coalesce(@location_pattern, '') || '%'
 ORDER BY location;
