-- Stand-in for the site's SQL Server WMS database: procedure rf3_get_uom_list (no parameters).
SELECT uom, description, no_of_decimals FROM uom ORDER BY uom;
