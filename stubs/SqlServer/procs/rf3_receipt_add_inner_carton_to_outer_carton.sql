-- rf3_receipt_add_inner_carton_to_outer_carton: packs an inner carton into an outer carton of the same client and item
-- (the outer carton's qty grows by the inner's). The inner carton is a received carton or, in repack receiving, a carton of
-- the ASN not yet received (it becomes a carton holding its ASN serials, which then count under the outer carton).
-- RETURN -1 inner carton unknown or already packed, -2 outer carton unknown, -3 other item; 0 packed.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM carton WHERE carton_no = coalesce(@inner_carton_no, '') AND client = coalesce(@client, '') AND coalesce(outer_carton_no, '') = '')
    AND (EXISTS(SELECT 1 FROM carton WHERE carton_no = coalesce(@inner_carton_no, ''))
      OR NOT EXISTS(SELECT 1 FROM serial_asn WHERE client = coalesce(@client, '') AND carton_no = coalesce(@inner_carton_no, ''))) THEN -1
  WHEN NOT EXISTS(SELECT 1 FROM carton WHERE carton_no = coalesce(@outer_carton_no, '') AND client = @client AND carton_no <> @inner_carton_no) THEN -2
  WHEN coalesce((SELECT item_no FROM carton WHERE carton_no = @inner_carton_no), (SELECT max(item_no) FROM serial_asn WHERE client = @client AND carton_no = @inner_carton_no))
    <> (SELECT item_no FROM carton WHERE carton_no = @outer_carton_no) THEN -3 ELSE 0 END);
INSERT INTO carton(carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no)
SELECT @inner_carton_no, @client, o.pallet_no, o.item_no, NULL, o.uom, (SELECT count(*) FROM serial_asn WHERE client = @client AND carton_no = @inner_carton_no), ''
FROM carton o WHERE o.carton_no = @outer_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0 AND NOT EXISTS(SELECT 1 FROM carton WHERE carton_no = @inner_carton_no);
UPDATE carton SET qty = coalesce(qty, 0) + (SELECT coalesce(qty, 0) FROM carton WHERE carton_no = @inner_carton_no)
WHERE carton_no = @outer_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE carton SET outer_carton_no = @outer_carton_no WHERE carton_no = @inner_carton_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Inner carton ' || coalesce(@inner_carton_no, '') || ' not found or already packed.'
  WHEN -2 THEN 'Outer carton ' || coalesce(@outer_carton_no, '') || ' not found.' WHEN -3 THEN 'Inner carton holds another item than the outer carton.'
  ELSE 'Carton ' || @inner_carton_no || ' packed into ' || @outer_carton_no || '.' END);
