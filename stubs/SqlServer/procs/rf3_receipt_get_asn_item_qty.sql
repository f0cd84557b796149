-- rf3_receipt_get_asn_item_qty: the ASN lines of a receipt with qty requested/received/outstanding; @mode O: outstanding
-- lines only, R: lines with qty received, blank: all.
SELECT a.line_no, a.item_no, a.qty_requested, coalesce(a.qty_received, 0) AS qty_received, max(a.qty_requested - coalesce(a.qty_received, 0), 0) AS qty_outstanding,
  a.uom, a.grade, a.lot_no, a.batch_no, coalesce(a.item_description, p.item_description, '') AS item_description, a.item_size, a.item_color, a.item_class,
  a.supplier, a.owner, a.country_origin, a.ppq_packing, a.ppq_qty, a.remark, a.udf1, a.udf2, a.udf3, a.udf4, a.udf5, a.expiry_date, a.prod_date
FROM receipt_asn a LEFT JOIN product p ON p.client = a.client AND p.item_no = a.item_no
WHERE a.client = coalesce(@client, '') AND a.receipt_no = coalesce(@receipt_no, '')
  AND CASE upper(coalesce(@mode, '')) WHEN 'O' THEN a.qty_requested > coalesce(a.qty_received, 0) WHEN 'R' THEN coalesce(a.qty_received, 0) > 0 ELSE 1 END
ORDER BY a.line_no;
