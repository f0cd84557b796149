-- rf3_receipt_save_receipt_master: creates the receipt (status DATA ENTRY) or updates its header; a closed or
-- cancelled receipt, or one of another warehouse, is refused. Status in @sqlstatus/@sqlmsg.
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CASE WHEN coalesce(@client, '') = '' OR coalesce(@receipt_no, '') = '' THEN '-1'
  WHEN EXISTS(SELECT 1 FROM receipt_master WHERE client = @client AND receipt_no = @receipt_no AND status IN ('CLOSED', 'CANCELLED')) THEN '-2'
  WHEN EXISTS(SELECT 1 FROM receipt_master WHERE client = @client AND receipt_no = @receipt_no AND warehouse <> coalesce(@warehouse, '')) THEN '-3'
  ELSE '0' END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = '@sqlstatus')
  WHEN '0' THEN 'Receipt ' || @receipt_no || ' saved.' WHEN '-1' THEN 'Client and Receipt No must be given.'
  WHEN '-2' THEN 'Receipt ' || @receipt_no || ' is closed or cancelled.' ELSE 'Receipt ' || @receipt_no || ' belongs to another warehouse.' END);
UPDATE receipt_master SET receipt_station = coalesce(@station, receipt_station), receipt_date = coalesce(@receipt_date, receipt_date),
  receipt_type = coalesce(@receipt_type, receipt_type), receipt_ref_no = coalesce(@receipt_ref_no, receipt_ref_no), client_po_no = coalesce(@client_po_no, client_po_no),
  supplier = coalesce(@supplier, supplier), remarks = coalesce(@remarks, remarks), customer = coalesce(@customer, customer), client_so_no = coalesce(@client_so_no, client_so_no),
  carrier = coalesce(@carrier, carrier), trucker = coalesce(@trucker, trucker), vehicle = coalesce(@vehicle, vehicle), container = coalesce(@container, container),
  maker = coalesce(@operator, ''), last_update = datetime('now', 'localtime')
WHERE client = @client AND receipt_no = @receipt_no AND (SELECT value FROM _out WHERE name = '@sqlstatus') = '0';
INSERT INTO receipt_master(client, receipt_no, receipt_ref_no, client_po_no, receipt_type, loc_assign_flag, receipt_date, asn_flag, status, warehouse, receipt_station, remarks, supplier, customer, client_so_no, carrier, trucker, vehicle, container, maker, last_update)
SELECT @client, @receipt_no, coalesce(@receipt_ref_no, @receipt_no), coalesce(@client_po_no, ''), coalesce(@receipt_type, 'NORMAL'), 'N', coalesce(@receipt_date, datetime('now', 'localtime')), 'N', 'DATA ENTRY',
  coalesce(@warehouse, ''), coalesce(@station, ''), coalesce(@remarks, ''), coalesce(@supplier, ''), coalesce(@customer, ''), coalesce(@client_so_no, ''), coalesce(@carrier, ''), coalesce(@trucker, ''),
  coalesce(@vehicle, ''), coalesce(@container, ''), coalesce(@operator, ''), datetime('now', 'localtime')
WHERE (SELECT value FROM _out WHERE name = '@sqlstatus') = '0' AND NOT EXISTS(SELECT 1 FROM receipt_master WHERE client = @client AND receipt_no = @receipt_no);
