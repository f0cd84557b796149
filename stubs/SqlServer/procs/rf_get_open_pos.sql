-- rf_get_open_pos: a client's purchase orders not closed or cancelled.
SELECT po_no AS order_no, po_ref_no AS reference_no, po_status AS status, supplier, req_delivery FROM po_header
WHERE client = coalesce(@client, '') AND coalesce(po_status, '') NOT IN ('CLOSED', 'CANCELLED') ORDER BY po_no;
