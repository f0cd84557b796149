-- rf3_get_so_list: a client's sales orders for the SO popups. @mode OPEN: not picked/closed/cancelled; ADHOC: open ad-hoc
-- orders; PICKABLE: WAITING or PICKING; CURRENT: delivery date from @date_from up to (not incl.) @date_to, any status.
SELECT h.so_no, h.doc_ref_no, h.customer, coalesce(c.customer_name, '') AS customer_name, h.status2 AS status, h.delivery_date
FROM so_header h LEFT JOIN customer c ON c.client = h.client AND c.customer = h.customer
WHERE h.client = coalesce(@client, '')
  AND (coalesce(@customer, '') = '' OR h.customer = @customer)
  AND CASE upper(coalesce(@mode, 'OPEN'))
        WHEN 'ADHOC' THEN h.order_type = 'ADHOC' AND coalesce(h.status2, '') NOT IN ('PICKED', 'CLOSED', 'CANCELLED')
        WHEN 'PICKABLE' THEN h.status2 IN ('WAITING', 'PICKING')
        WHEN 'CURRENT' THEN h.delivery_date >= @date_from AND h.delivery_date < @date_to
        ELSE coalesce(h.status2, '') NOT IN ('PICKED', 'CLOSED', 'CANCELLED') END
ORDER BY h.so_no;
