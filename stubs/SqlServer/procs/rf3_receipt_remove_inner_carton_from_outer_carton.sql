-- rf3_receipt_remove_inner_carton_from_outer_carton: unpacks an inner carton from its outer carton. RETURN -1 not packed in it; 0 OK.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN EXISTS(SELECT 1 FROM carton WHERE carton_no = coalesce(@inner_carton_no, '') AND client = coalesce(@client, '')
  AND outer_carton_no = coalesce(@outer_carton_no, '') AND outer_carton_no <> '') THEN 0 ELSE -1 END);
UPDATE carton SET qty = max(0, coalesce(qty, 0) - (SELECT coalesce(qty, 0) FROM carton WHERE carton_no = @inner_carton_no))
WHERE carton_no = @outer_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET outer_carton_no = '' WHERE carton_no = @inner_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0 THEN 'Carton ' || @inner_carton_no || ' removed from ' || @outer_carton_no || '.'
  ELSE 'Carton ' || coalesce(@inner_carton_no, '') || ' is not packed in outer carton ' || coalesce(@outer_carton_no, '') || '.' END);
