-- Stand-in for the site's SQL Server WMS database: procedure rf3_get_user_station
-- (@station_type 'C' receipt / 'D' despatch, @operator).
SELECT warehouse, station FROM user_station
 WHERE upper(userid) = upper(coalesce(@operator, '')) AND station_type = coalesce(@station_type, '')
 ORDER BY warehouse, station;
