-- Stand-in for the site's SQL Server WMS database: procedure rf3_get_warehouse_info (@warehouse).
SELECT warehouse_name, checkdigit_flag, autozone_flag, promptpalletmerge_flag FROM warehouse
 WHERE warehouse = coalesce(@warehouse, '');
