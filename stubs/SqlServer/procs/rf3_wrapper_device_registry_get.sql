-- Stand-in for the site's SQL Server WMS database: procedure rf3_wrapper_device_registry_get
-- (@device_type, @device_id). The device registry is the licence server: no device is registered.
SELECT @device_id AS device_id, @device_type AS device_type, '' AS device_name LIMIT 0;
INSERT OR REPLACE INTO _out VALUES ('RETURN', -1);
