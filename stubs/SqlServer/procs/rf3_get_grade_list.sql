-- Stand-in for the site's SQL Server WMS database: procedure rf3_get_grade_list (no parameters).
SELECT grade, description, bonded_flag FROM grade ORDER BY grade;
