-- rf3_print_queue: queues a report/label print job (copies, report name, parameters, printer, report type).
INSERT INTO print_queue(qty, report_name, param1, param2, param3, param4, param5, param6, param7, param8, param9, printer, report_type, create_date)
VALUES (coalesce(@qty, 1), coalesce(@report_name, ''), coalesce(@param1, ''), coalesce(@param2, ''), coalesce(@param3, ''), coalesce(@param4, ''), coalesce(@param5, ''),
  coalesce(@param6, ''), coalesce(@param7, ''), coalesce(@param8, ''), coalesce(@param9, ''), coalesce(@printer, ''), coalesce(@report_type, ''), datetime('now', 'localtime'));
