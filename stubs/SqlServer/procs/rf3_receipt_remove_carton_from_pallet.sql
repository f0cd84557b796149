-- rf3_receipt_remove_carton_from_pallet: undoes the receipt of a carton on an open pallet (of @receipt_no when given): takes
-- its qty off the ASN, deletes its receipt-detail lines, received serials, stock records and the carton. Status as first row.
INSERT OR REPLACE INTO _out VALUES('receipt_no', (SELECT p.receipt_no FROM stock t JOIN pallet p ON p.pallet_no = t.pallet_no WHERE t.client = coalesce(@client, '')
  AND t.pallet_no = coalesce(@pallet_no, '') AND t.carton_no = coalesce(@carton_no, '') AND p.pl_status = 'DATA ENTRY' AND (coalesce(@receipt_no, '') = '' OR p.receipt_no = @receipt_no)));
UPDATE receipt_asn SET last_update = datetime('now', 'localtime'), qty_received = max(0, coalesce(qty_received, 0) -
  (SELECT coalesce(sum(t.qty * coalesce((SELECT luom_equivalent FROM product_uom u WHERE u.client = t.client AND u.item_no = t.item_no AND u.uom = t.uom), 1)), 0)
   FROM stock t WHERE t.pallet_no = @pallet_no AND t.carton_no = @carton_no AND t.item_no = receipt_asn.item_no)
  / coalesce((SELECT luom_equivalent FROM product_uom u WHERE u.client = receipt_asn.client AND u.item_no = receipt_asn.item_no AND u.uom = receipt_asn.uom), 1))
WHERE rowid IN (SELECT max(a.rowid) FROM receipt_asn a JOIN stock t ON t.item_no = a.item_no AND t.pallet_no = @pallet_no AND t.carton_no = @carton_no
  WHERE a.client = @client AND a.receipt_no = (SELECT value FROM _out WHERE name = 'receipt_no') AND a.qty_received > 0 GROUP BY a.item_no);
DELETE FROM receipt_detail WHERE client = @client AND receipt_no = (SELECT value FROM _out WHERE name = 'receipt_no') AND pallet_no = @pallet_no AND carton_no = @carton_no;
DELETE FROM serial WHERE client = @client AND receipt_no = (SELECT value FROM _out WHERE name = 'receipt_no') AND pallet_no = @pallet_no AND carton_no = @carton_no AND amh_status = 'M';
UPDATE carton_asn SET pallet_no = '', rec_num = 0 WHERE client = @client AND carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'receipt_no') IS NOT NULL;
DELETE FROM carton WHERE carton_no = @carton_no AND pallet_no = @pallet_no AND (SELECT value FROM _out WHERE name = 'receipt_no') IS NOT NULL;
DELETE FROM stock WHERE client = @client AND pallet_no = @pallet_no AND carton_no = @carton_no AND (SELECT value FROM _out WHERE name = 'receipt_no') IS NOT NULL;
SELECT CASE WHEN value IS NULL THEN -1 ELSE 0 END AS sqlstatus, CASE WHEN value IS NULL THEN 'Carton ' || coalesce(@carton_no, '') || ' is not on open pallet ' || coalesce(@pallet_no, '') || '.'
  ELSE 'Carton ' || @carton_no || ' removed from pallet ' || @pallet_no || '.' END AS sqlmsg FROM _out WHERE name = 'receipt_no';
