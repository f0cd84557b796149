-- Stand-in for the site's SQL Server WMS database: procedure rf3_wrapper_device_registry_update
-- (@maker, @device_id, @device_name, @device_type). The licence server refuses every activation.
SELECT 'Device ' || coalesce(@device_id, '') || ' cannot be activated: no device licence is available.' AS sqlmsg,
       'Please contact your system administrator.' AS sqlmsg2;
INSERT OR REPLACE INTO _out VALUES ('RETURN', -1);
