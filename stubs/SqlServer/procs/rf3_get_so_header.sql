-- rf3_get_so_header: one sales order header with the customer's name (clsSOHeader).
SELECT h.so_no, h.status, h.status2, h.customer, coalesce(c.customer_name, '') AS customer_name, h.delivery_date,
       h.back_order_flag, h.picking_instructions, h.packing_instructions, h.delivery_instructions
FROM so_header h LEFT JOIN customer c ON c.client = h.client AND c.customer = h.customer
WHERE h.client = coalesce(@client, '') AND h.so_no = coalesce(@so_no, '');
