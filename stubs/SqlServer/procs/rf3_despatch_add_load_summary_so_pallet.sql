-- rf3_despatch_add_load_summary_so_pallet: puts a picked (pack) pallet of the client on an open load summary, as
-- @pallet_type (SO_PALLET, the default, or DESPATCH_PALLET). No result set.
-- RETURN -1 no such load, -2 load CLOSED/LOADED, -3 not a picked pallet of the client, -4 already on a load, 0 added.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM load_summary WHERE load_summary_no = coalesce(@load_summary_no, '')) THEN -1
  WHEN EXISTS(SELECT 1 FROM load_summary WHERE load_summary_no = @load_summary_no AND status IN ('CLOSED', 'LOADED')) THEN -2
  WHEN NOT EXISTS(SELECT 1 FROM despatch_detail WHERE client = coalesce(@client, '') AND pallet_no = coalesce(@so_pallet_no, '')) THEN -3
  WHEN EXISTS(SELECT 1 FROM load_summary_pallet WHERE pallet_no = @so_pallet_no) THEN -4 ELSE 0 END);
INSERT INTO load_summary_pallet(load_summary_no, pallet_no, pallet_type, client, maker)
SELECT @load_summary_no, @so_pallet_no, coalesce(nullif(@pallet_type, ''), 'SO_PALLET'), @client, @operator WHERE (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'No such load summary ' || coalesce(@load_summary_no, '') || '.'
  WHEN -2 THEN 'Load summary ' || @load_summary_no || ' is closed.' WHEN -3 THEN 'Pallet ' || coalesce(@so_pallet_no, '') || ' is not a picked pallet of client ' || coalesce(@client, '') || '.'
  WHEN -4 THEN 'Pallet ' || @so_pallet_no || ' is already on a load.' ELSE 'Pallet ' || @so_pallet_no || ' added.' END);
