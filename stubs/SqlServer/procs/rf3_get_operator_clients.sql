-- Stand-in for the site's SQL Server WMS database: procedure rf3_get_operator_clients
-- (@operator, @task_id: '' = every client of the operator, else those allowed for that task).
SELECT DISTINCT uc.client, c.client_name FROM user_client uc LEFT JOIN client c ON c.client = uc.client
 WHERE upper(uc.userid) = upper(coalesce(@operator, ''))
   AND (coalesce(@task_id, '') = '' OR coalesce(uc.task_id, '') IN ('', @task_id))
 ORDER BY uc.client;
