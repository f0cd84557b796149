-- Stand-in for the site's SQL Server WMS database: procedure rf3_check_user_password.
-- @userid, @password (Cipher_Code output), @version_no. First row sqlstatus 0 = valid login.
UPDATE users SET logged_in = 'Y', last_login = datetime('now'), version_no = coalesce(@version_no, '')
 WHERE upper(userid) = upper(coalesce(@userid, '')) AND password = coalesce(@password, '') AND status = 'ACTIVE';
SELECT CASE WHEN changes() > 0 THEN 0 ELSE -1 END AS sqlstatus,
       CASE WHEN changes() > 0 THEN 'OK' ELSE 'Invalid User ID/Password combination.' END AS sqlmsg;
