-- Stand-in for the site's SQL Server WMS database: procedure rf3_get_user_warehouses (@operator).
SELECT warehouse FROM user_warehouse WHERE upper(userid) = upper(coalesce(@operator, '')) ORDER BY warehouse;
