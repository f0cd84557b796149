-- rf3_despatch_load_summary_load_pallet: marks despatch pallet @pallet_no of an open load summary loaded onto the truck;
-- the load becomes LOADED once all its despatch pallets are. No result set.
-- RETURN -1 no such load, -2 load CLOSED/LOADED, -3 not a despatch pallet of the load, -4 already loaded, 0 loaded.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM load_summary WHERE load_summary_no = coalesce(@load_summary_no, '')) THEN -1
  WHEN EXISTS(SELECT 1 FROM load_summary WHERE load_summary_no = @load_summary_no AND status IN ('CLOSED', 'LOADED')) THEN -2
  WHEN NOT EXISTS(SELECT 1 FROM load_summary_pallet WHERE load_summary_no = @load_summary_no AND pallet_no = coalesce(@pallet_no, '') AND pallet_type = 'DESPATCH_PALLET') THEN -3
  WHEN EXISTS(SELECT 1 FROM load_summary_pallet WHERE load_summary_no = @load_summary_no AND pallet_no = @pallet_no AND loaded = 'Y') THEN -4 ELSE 0 END);
UPDATE load_summary_pallet SET loaded = 'Y' WHERE load_summary_no = @load_summary_no AND pallet_no = @pallet_no AND pallet_type = 'DESPATCH_PALLET'
  AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE load_summary SET status = 'LOADED' WHERE load_summary_no = @load_summary_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0
  AND NOT EXISTS(SELECT 1 FROM load_summary_pallet WHERE load_summary_no = @load_summary_no AND pallet_type = 'DESPATCH_PALLET' AND coalesce(loaded, 'N') <> 'Y');
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'No such load summary ' || coalesce(@load_summary_no, '') || '.'
  WHEN -2 THEN 'Load summary ' || @load_summary_no || ' is already closed or loaded.'
  WHEN -3 THEN 'Pallet ' || coalesce(@pallet_no, '') || ' is not a despatch pallet of load ' || @load_summary_no || '.'
  WHEN -4 THEN 'Pallet ' || @pallet_no || ' is already loaded.' ELSE 'Pallet ' || @pallet_no || ' loaded.' END);
