-- rf3_receipt_get_item_putaway_location: suggests where to put an item received in the operator's warehouse: its pick face,
-- else the first AVAIL storage location (bonded when @receipt_bonded_state = 'Y') with room for a pallet.
-- RETURN 0 found, -1 none; @zone_to/@warehouse_to/@location_to, @sqlmsg.
INSERT OR REPLACE INTO _out SELECT '@location_to', coalesce(
  (SELECT location FROM item_pickarea WHERE client = coalesce(@client, '') AND item_no = coalesce(@item_no, '') AND warehouse = coalesce(@operator_warehouse, '') ORDER BY location LIMIT 1),
  (SELECT l.location FROM location l WHERE l.warehouse = coalesce(@operator_warehouse, '') AND l.status = 'AVAIL' AND l.zone_type = 'STORAGE'
     AND (coalesce(l.bonded, 'N') = 'Y') = (coalesce(@receipt_bonded_state, 'N') = 'Y')
     AND (SELECT count(*) FROM pallet q WHERE q.warehouse = l.warehouse AND (q.location = l.location AND EXISTS(SELECT 1 FROM stock t WHERE t.pallet_no = q.pallet_no AND t.qty > 0)
       OR q.pl_status = 'CHECK IN' AND q.assigned_putaway_location = l.location)) < coalesce(l.pallet_unit, 1) ORDER BY l.location LIMIT 1), '');
INSERT OR REPLACE INTO _out VALUES('@warehouse_to', CASE WHEN (SELECT value FROM _out WHERE name = '@location_to') = '' THEN '' ELSE coalesce(@operator_warehouse, '') END);
INSERT OR REPLACE INTO _out VALUES('@zone_to', coalesce((SELECT zone FROM location WHERE warehouse = @operator_warehouse AND location = (SELECT value FROM _out WHERE name = '@location_to')), ''));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN (SELECT value FROM _out WHERE name = '@location_to') = '' THEN -1 ELSE 0 END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = '@location_to') = '' THEN 'No putaway location found for item ' || coalesce(@item_no, '') || '.' ELSE '' END);
