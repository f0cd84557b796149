-- rf3_receipt_confirm_checkin_pallet: checks in a pre-entered pallet whose receipt lines are all confirmed: status CHECK IN
-- and a putaway location reserved (pick face of its first item, else the first free AVAIL storage location), returned in
-- @putaway_warehouse/@putaway_location/@putaway_zone. RETURN -1 not an open pallet, -2 lines still waiting, -3 empty;
-- 0 checked in, 1 checked in and the receipt's ASN completed. @sqlstatus mirrors RETURN.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE
  WHEN NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = coalesce(@pallet_no, '') AND client = coalesce(@client, '') AND pl_status = 'DATA ENTRY') THEN -1
  WHEN EXISTS(SELECT 1 FROM receipt_detail WHERE pallet_no = @pallet_no AND client = @client AND status = 'WAITING') THEN -2
  WHEN NOT EXISTS(SELECT 1 FROM stock WHERE pallet_no = @pallet_no AND qty > 0) THEN -3 ELSE 0 END);
INSERT OR REPLACE INTO _out SELECT 'loc', coalesce(
  (SELECT a.location FROM item_pickarea a JOIN stock t ON t.client = a.client AND t.item_no = a.item_no WHERE t.pallet_no = p.pallet_no AND a.warehouse = p.warehouse AND t.qty > 0 ORDER BY t.rec_num LIMIT 1),
  (SELECT l.location FROM location l WHERE l.warehouse = p.warehouse AND l.status = 'AVAIL' AND l.zone_type = 'STORAGE' AND (SELECT count(*) FROM pallet q WHERE q.warehouse = l.warehouse
     AND q.pallet_no <> p.pallet_no AND (q.location = l.location AND EXISTS(SELECT 1 FROM stock t WHERE t.pallet_no = q.pallet_no AND t.qty > 0)
       OR q.pl_status = 'CHECK IN' AND q.assigned_putaway_location = l.location)) < coalesce(l.pallet_unit, 1) ORDER BY l.location LIMIT 1), '')
FROM pallet p WHERE p.pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE pallet SET pl_status = 'CHECK IN', assigned_putaway_location = (SELECT value FROM _out WHERE name = 'loc') WHERE pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out SELECT 'RETURN', 1 FROM pallet p WHERE p.pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') = 0
  AND EXISTS(SELECT 1 FROM receipt_asn a WHERE a.client = p.client AND a.receipt_no = p.receipt_no)
  AND NOT EXISTS(SELECT 1 FROM receipt_asn a WHERE a.client = p.client AND a.receipt_no = p.receipt_no AND coalesce(a.qty_received, 0) < a.qty_requested);
INSERT OR REPLACE INTO _out VALUES('@putaway_warehouse', coalesce((SELECT warehouse FROM pallet WHERE pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') >= 0), ''));
INSERT OR REPLACE INTO _out VALUES('@putaway_location', coalesce((SELECT value FROM _out WHERE name = 'loc'), ''));
INSERT OR REPLACE INTO _out VALUES('@putaway_zone', coalesce((SELECT l.zone FROM location l JOIN pallet p ON p.warehouse = l.warehouse AND l.location = p.assigned_putaway_location
  WHERE p.pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'RETURN') >= 0), ''));
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', (SELECT value FROM _out WHERE name = 'RETURN'));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN -1 THEN 'Pallet ' || coalesce(@pallet_no, '') || ' is not an open receipt pallet.'
  WHEN -2 THEN 'Pallet ' || @pallet_no || ' has receipt lines whose qty is not confirmed yet.' WHEN -3 THEN 'Pallet ' || @pallet_no || ' is empty.'
  ELSE 'Pallet ' || @pallet_no || ' checked in.' END);
