-- rpt_rf_despatch_pallet_label_pre_do: despatch (pack) pallet label data: company, consignee of the sales order, item and qty lines.
SELECT coalesce((SELECT company FROM site_info LIMIT 1), '') AS company_name, coalesce(c.customer_name, h.customer, '') AS dlvr_to, coalesce(c.street, '') AS dlvr_street,
  coalesce(c.town, '') AS dlvr_town, coalesce(c.building, '') AS dlvr_bldg, coalesce(c.country, '') AS dlvr_country, coalesce(c.contact_person, '') AS receipient,
  d.so_no AS sales_order, d.item_no, sum(d.qty) AS qty
FROM despatch_detail d LEFT JOIN so_header h ON h.client = d.client AND h.so_no = d.so_no LEFT JOIN customer c ON c.client = h.client AND c.customer = h.customer
WHERE d.pallet_no = coalesce(@despatch_pallet_no, '') GROUP BY d.so_no, d.item_no ORDER BY d.so_no, d.item_no;
