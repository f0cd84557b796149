-- rf3_wrapper_email_queue_ins: queues an e-mail/report job. RETURN 0.
INSERT INTO email_queue(maker, sp_name, client, param1, param2, param3, file_attachment, job_time, create_date)
VALUES (coalesce(@maker, ''), coalesce(@sp_name, ''), coalesce(@client, ''), coalesce(@param1, ''), coalesce(@param2, ''), coalesce(@param3, ''), coalesce(@file_attachment, ''),
  coalesce(@job_time, ''), datetime('now', 'localtime'));
INSERT OR REPLACE INTO _out VALUES('RETURN', 0);
