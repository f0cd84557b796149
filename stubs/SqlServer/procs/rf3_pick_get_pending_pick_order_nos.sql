-- rf3_pick_get_pending_pick_order_nos: open pick orders (blank @client: any client), unassigned or assigned to @operator
-- (blank @operator: all), with the first source location of their open tasks.
SELECT w.wo_no, w.so_no, w.ref_no, w.customer AS customer_no, coalesce(c.customer_name, '') AS customer_name, w.customer AS deliver_no,
       coalesce(c.customer_name, '') AS deliver_name, w.dlvr_date AS deliver_date,
       coalesce((SELECT min(m.location_from) FROM stock_movement m WHERE m.works_order = w.wo_no AND m.status <> 'CLOSED'), '') AS location_from,
       w.pick_by_date, w.route, w.assigned_to
FROM works_order w LEFT JOIN customer c ON c.client = w.client AND c.customer = w.customer
WHERE (coalesce(@client, '') = '' OR w.client = @client) AND coalesce(w.movement, 'PICK') = 'PICK' AND w.status NOT IN ('CLOSED', 'CANCELLED')
  AND (coalesce(@operator, '') = '' OR coalesce(w.assigned_to, '') IN ('', @operator))
ORDER BY w.wo_no;
