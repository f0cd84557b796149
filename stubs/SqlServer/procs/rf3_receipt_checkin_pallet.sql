-- rf3_receipt_checkin_pallet: checks in (closes) an open receipt pallet holding stock: status CHECK IN and a putaway location
-- reserved (the pick face of its first item, else the first free AVAIL storage location of the warehouse). First row:
-- sqlstatus -1 not an open pallet of the receipt, -2 pallet empty; 0 checked in, 1 checked in and the ASN fully received
-- (the last pallet of the receipt so checked in closes the receipt); sqlmsg = the reserved putaway location on success.
INSERT OR REPLACE INTO _out VALUES('s', CASE
  WHEN NOT EXISTS(SELECT 1 FROM pallet WHERE pallet_no = coalesce(@pallet_no, '') AND client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') AND pl_status = 'DATA ENTRY') THEN -1
  WHEN NOT EXISTS(SELECT 1 FROM stock WHERE pallet_no = @pallet_no AND qty > 0) THEN -2 ELSE 0 END);
INSERT OR REPLACE INTO _out SELECT 'loc', coalesce(
  (SELECT a.location FROM item_pickarea a JOIN stock t ON t.client = a.client AND t.item_no = a.item_no WHERE t.pallet_no = p.pallet_no AND a.warehouse = p.warehouse AND t.qty > 0 ORDER BY t.rec_num LIMIT 1),
  (SELECT l.location FROM location l WHERE l.warehouse = p.warehouse AND l.status = 'AVAIL' AND l.zone_type = 'STORAGE' AND (SELECT count(*) FROM pallet q WHERE q.warehouse = l.warehouse
     AND q.pallet_no <> p.pallet_no AND (q.location = l.location AND EXISTS(SELECT 1 FROM stock t WHERE t.pallet_no = q.pallet_no AND t.qty > 0)
       OR q.pl_status = 'CHECK IN' AND q.assigned_putaway_location = l.location)) < coalesce(l.pallet_unit, 1) ORDER BY l.location LIMIT 1), '')
FROM pallet p WHERE p.pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 's') = 0;
UPDATE pallet SET pl_status = 'CHECK IN', assigned_putaway_location = (SELECT value FROM _out WHERE name = 'loc') WHERE pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 's') = 0;
INSERT OR REPLACE INTO _out SELECT 's', 1 WHERE (SELECT value FROM _out WHERE name = 's') = 0 AND EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no)
  AND NOT EXISTS(SELECT 1 FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND coalesce(qty_received, 0) < qty_requested);
UPDATE receipt_master SET status = 'CLOSED', maker = coalesce(@operator, ''), last_update = datetime('now', 'localtime')
WHERE client = @client AND receipt_no = @receipt_no AND (SELECT value FROM _out WHERE name = 's') = 1
  AND NOT EXISTS(SELECT 1 FROM pallet WHERE client = @client AND receipt_no = @receipt_no AND pl_status = 'DATA ENTRY');
SELECT s.value AS sqlstatus, CASE s.value WHEN -1 THEN 'Pallet ' || coalesce(@pallet_no, '') || ' is not an open pallet of receipt ' || coalesce(@receipt_no, '') || '.'
    WHEN -2 THEN 'Pallet ' || @pallet_no || ' is empty.' ELSE (SELECT value FROM _out WHERE name = 'loc') END AS sqlmsg
FROM _out s WHERE s.name = 's';
