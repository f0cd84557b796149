-- Stand-in for the site's SQL Server WMS database: procedure rf3_get_site_info (no parameters).
SELECT company, licence_check_required, putaway_allow_location_change, receiving_allow_multiple_pallets FROM site_info LIMIT 1;
