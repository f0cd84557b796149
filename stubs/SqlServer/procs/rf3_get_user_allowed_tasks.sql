-- Stand-in for the site's SQL Server WMS database: procedure rf3_get_user_allowed_tasks (@operator).
SELECT task_id FROM user_task WHERE upper(userid) = upper(coalesce(@operator, '')) ORDER BY task_id;
