-- rf3_receipt_delete_outer_carton: deletes an outer carton that holds no inner carton. RETURN -1 unknown, -2 not empty; 0 deleted.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN NOT EXISTS(SELECT 1 FROM carton WHERE carton_no = coalesce(@outer_carton_no, '') AND client = coalesce(@client, '')) THEN -1
  WHEN EXISTS(SELECT 1 FROM carton WHERE outer_carton_no = @outer_carton_no) OR EXISTS(SELECT 1 FROM stock WHERE carton_no = @outer_carton_no AND qty > 0) THEN -2 ELSE 0 END);
DELETE FROM carton WHERE carton_no = @outer_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN 0 THEN 'Empty outer carton ' || @outer_carton_no || ' deleted.'
  WHEN -1 THEN 'Outer carton ' || coalesce(@outer_carton_no, '') || ' not found.' ELSE 'Outer carton ' || @outer_carton_no || ' is not empty.' END);
