-- rf3_receipt_get_custom_lot_nos: the custom lot numbers already received on a receipt, with item and total qty.
SELECT custom_lot_no, item_no, sum(qty) AS qty, uom FROM receipt_detail
WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '') AND coalesce(custom_lot_no, '') <> ''
GROUP BY custom_lot_no, item_no, uom ORDER BY custom_lot_no;
