-- rf3_despatch_get_load_summary_info: one load summary (truck load) header.
SELECT vehicle_no, driver, warehouse, status, route, carrier, trucker, trip_type, load_date FROM load_summary WHERE load_summary_no = coalesce(@load_summary_no, '');
