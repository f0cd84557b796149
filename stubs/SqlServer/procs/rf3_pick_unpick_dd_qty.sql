-- rf3_pick_unpick_dd_qty: undoes one picked line of a pack pallet (despatch_detail @dd_row_id): its qty goes back to the stock
-- record, the picked qty of its sales order line and works order task goes down, its serials go back to the stock pallet.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN NOT EXISTS(SELECT 1 FROM despatch_detail WHERE dd_row_id = coalesce(@dd_row_id, 0)
  AND (coalesce(@client, '') = '' OR client = @client)) THEN -1 ELSE 0 END);
UPDATE stock SET qty = qty + (SELECT d.qty FROM despatch_detail d WHERE d.dd_row_id = @dd_row_id)
WHERE rec_num = (SELECT d.rec_num FROM despatch_detail d WHERE d.dd_row_id = @dd_row_id) AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE so_detail SET qty_picked = max(coalesce(qty_picked, 0) - (SELECT d.qty FROM despatch_detail d WHERE d.dd_row_id = @dd_row_id), 0), status = 'PICKING'
WHERE (client, so_no, line_no) = (SELECT d.client, d.so_no, d.so_line_no FROM despatch_detail d WHERE d.dd_row_id = @dd_row_id) AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE so_header SET status = 'PICKING', status2 = 'PICKING'
WHERE (client, so_no) = (SELECT d.client, d.so_no FROM despatch_detail d WHERE d.dd_row_id = @dd_row_id) AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE stock_movement SET qty_moved = max(coalesce(qty_moved, 0) - (SELECT d.qty FROM despatch_detail d WHERE d.dd_row_id = @dd_row_id), 0), status = 'PICKING'
WHERE row_id = (SELECT m.row_id FROM stock_movement m JOIN despatch_detail d ON d.wo_no = m.works_order AND d.so_no = m.sales_order AND d.so_line_no = m.so_line_no
  WHERE d.dd_row_id = @dd_row_id AND d.wo_no <> '' LIMIT 1) AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE works_order SET status = 'PICKING' WHERE wo_no = (SELECT d.wo_no FROM despatch_detail d WHERE d.dd_row_id = @dd_row_id) AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
UPDATE serial SET so_no = '', status = 'IN STOCK', amh_status = 'M', pallet_no = (SELECT t.pallet_no FROM stock t WHERE t.rec_num = serial.rec_num)
WHERE rowid IN (SELECT s.rowid FROM serial s JOIN despatch_detail d ON d.client = s.client AND d.pallet_no = s.pallet_no AND d.so_no = s.so_no AND d.rec_num = s.rec_num
  WHERE d.dd_row_id = @dd_row_id LIMIT coalesce((SELECT CAST(qty AS INTEGER) FROM despatch_detail WHERE dd_row_id = @dd_row_id), 0)) AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
DELETE FROM despatch_detail WHERE dd_row_id = @dd_row_id AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = 'RETURN') WHEN 0 THEN 'Unpick completed.' ELSE 'Picked line ' || coalesce(@dd_row_id, '') || ' not found.' END);
-- stock and serials carry their pallet's warehouse/location.
UPDATE stock SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = stock.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = stock.pallet_no AND (p.warehouse IS NOT stock.warehouse OR p.location IS NOT stock.location));
UPDATE serial SET (warehouse, location) = (SELECT p.warehouse, p.location FROM pallet p WHERE p.pallet_no = serial.pallet_no)
WHERE EXISTS(SELECT 1 FROM pallet p WHERE p.pallet_no = serial.pallet_no AND (p.warehouse IS NOT serial.warehouse OR p.location IS NOT serial.location));
