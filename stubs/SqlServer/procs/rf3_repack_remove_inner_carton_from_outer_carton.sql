-- rf3_repack_remove_inner_carton_from_outer_carton: unpacks an inner carton, with the serials of its stock records, from its
-- outer carton. RETURN -1 inner carton unknown or in no outer carton, -6 it is in another outer carton (whose number is sent back in @sqlstatus), 0 removed.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN coalesce((SELECT outer_carton_no FROM carton WHERE client = coalesce(@client, '') AND carton_no = coalesce(@inner_carton_no, '')), '') = '' THEN -1
  WHEN (SELECT outer_carton_no FROM carton WHERE carton_no = @inner_carton_no) <> coalesce(@outer_carton_no, '') THEN -6 ELSE 0 END);
UPDATE carton SET qty = max(qty - (SELECT qty FROM carton WHERE carton_no = @inner_carton_no), 0) WHERE carton_no = @outer_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE serial SET carton_no = @inner_carton_no WHERE client = @client AND carton_no = @outer_carton_no
  AND rec_num IN (SELECT rec_num FROM stock WHERE client = @client AND carton_no = @inner_carton_no) AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET outer_carton_no = '' WHERE carton_no = @inner_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -6 THEN (SELECT outer_carton_no FROM carton WHERE carton_no = @inner_carton_no)
  ELSE CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT) END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Inner carton ' || coalesce(@inner_carton_no, '') || ' is in no outer carton.'
  WHEN -6 THEN 'Inner carton ' || @inner_carton_no || ' is in outer carton ' || (SELECT value FROM _out WHERE name = '@sqlstatus') || '.' ELSE 'Inner carton ' || @inner_carton_no || ' removed.' END);
