-- rpt_rf_checkin_pallet_label_ralvimex_solvimex: label data of a received pallet (its first item with the pallet's qty of it).
SELECT coalesce(c.client_name, t.client) AS client_name, t.item_no, coalesce(r.client_po_no, '') AS client_po_no, coalesce(t.receipt_no, '') AS order_no,
  coalesce(r.receipt_ref_no, '') AS receipt_ref_no, (SELECT sum(qty) FROM stock WHERE pallet_no = t.pallet_no AND item_no = t.item_no) AS qoh,
  coalesce(p.product_group, '') AS product_group, '' AS item_version, coalesce(l.location, t.location, '') AS location
FROM stock t LEFT JOIN client c ON c.client = t.client LEFT JOIN receipt_master r ON r.client = t.client AND r.receipt_no = t.receipt_no
  LEFT JOIN product p ON p.client = t.client AND p.item_no = t.item_no LEFT JOIN pallet l ON l.pallet_no = t.pallet_no
WHERE t.pallet_no = coalesce(@pallet_no, '') AND t.qty > 0 ORDER BY t.rec_num LIMIT 1;
