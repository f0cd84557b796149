-- rf3_despatch_get_open_load_summary: load summaries not yet CLOSED or LOADED.
SELECT load_summary_no AS load_summary, load_date, status, warehouse, route, carrier, trucker, vehicle_no AS vehicle, driver, trip_type
FROM load_summary WHERE coalesce(status, '') NOT IN ('CLOSED', 'LOADED') ORDER BY load_summary_no;
