-- rf3_get_po: a purchase order header.
SELECT po_status, po_type, po_ref_no, po_remarks, create_date FROM po_header WHERE client = coalesce(@client, '') AND po_no = coalesce(@po_no, '');
