-- Stand-in for the site's SQL Server WMS database: procedure rf3_get_fieldlabel_list (no parameters).
SELECT language, org_name, ud_name FROM field_label ORDER BY language, org_name;
