-- Stand-in for the site's SQL Server WMS database: procedure rf3_get_user_profile (@userid).
SELECT username, user_group, access_lvl, user_type, warehouse, language, date_format
  FROM users WHERE upper(userid) = upper(coalesce(@userid, ''));
