-- rf3a_receipt_remove_item_from_pallet: undoes the receipt of a stock record (@rec_num) on an open pallet of the receipt:
-- takes its qty off the item's ASN line and deletes its receipt-detail lines, serials, cartons and the stock record.
-- RETURN -1 when the record is not on an open pallet of this receipt.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN EXISTS(SELECT 1 FROM stock t JOIN pallet p ON p.pallet_no = t.pallet_no
  WHERE t.rec_num = coalesce(@rec_num, 0) AND t.client = coalesce(@client, '') AND t.pallet_no = coalesce(@pallet_no, '') AND t.item_no = coalesce(@item_no, '')
    AND t.receipt_no = coalesce(@receipt_no, '') AND p.pl_status = 'DATA ENTRY') THEN 0 ELSE -1 END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0 THEN 'Item ' || @item_no || ' removed from pallet ' || @pallet_no || '.'
  ELSE 'Item ' || coalesce(@item_no, '') || ' (rec num ' || coalesce(@rec_num, 0) || ') is not on open pallet ' || coalesce(@pallet_no, '') || ' of receipt ' || coalesce(@receipt_no, '') || '.' END);
UPDATE receipt_asn SET last_update = datetime('now', 'localtime'), qty_received = max(0, coalesce(qty_received, 0) -
  (SELECT coalesce(sum(d.qty * coalesce((SELECT luom_equivalent FROM product_uom u WHERE u.client = d.client AND u.item_no = d.item_no AND u.uom = d.uom), 1)), 0)
   FROM receipt_detail d WHERE d.client = @client AND d.receipt_no = @receipt_no AND d.rec_num = @rec_num)
  / coalesce((SELECT luom_equivalent FROM product_uom u WHERE u.client = receipt_asn.client AND u.item_no = receipt_asn.item_no AND u.uom = receipt_asn.uom), 1))
WHERE client = @client AND receipt_no = @receipt_no AND line_no = (SELECT max(line_no) FROM receipt_asn WHERE client = @client AND receipt_no = @receipt_no AND item_no = @item_no AND qty_received > 0)
  AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
DELETE FROM receipt_detail WHERE client = @client AND receipt_no = @receipt_no AND rec_num = @rec_num AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
DELETE FROM serial WHERE client = @client AND rec_num = @rec_num AND receipt_no = @receipt_no AND amh_status = 'M' AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
DELETE FROM carton WHERE rec_num = @rec_num AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
DELETE FROM stock WHERE rec_num = @rec_num AND (SELECT value FROM _out WHERE name = 'RETURN') = 0;
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
