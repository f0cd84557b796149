-- Stand-in for the site's SQL Server WMS database: procedure rf3_system_logout
-- (@userid; @sqlstatus, @sqlmsg InputOutput).
UPDATE users SET logged_in = 'N', last_logout = datetime('now') WHERE upper(userid) = upper(coalesce(@userid, ''));
INSERT OR REPLACE INTO _out VALUES ('@sqlstatus', CASE WHEN changes() > 0 THEN '0' ELSE '-1' END);
INSERT OR REPLACE INTO _out VALUES ('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = '@sqlstatus') = '0' THEN 'Logged out.' ELSE 'Unknown user ' || coalesce(@userid, '') || '.' END);
