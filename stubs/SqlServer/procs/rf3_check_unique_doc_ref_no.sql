-- rf3_check_unique_doc_ref_no: RETURN = how many documents of the client and order type (RC: receipts) already use the ref no.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE upper(coalesce(@order_type, '')) WHEN 'RC' THEN
  (SELECT count(*) FROM receipt_master WHERE client = coalesce(@client, '') AND receipt_ref_no = coalesce(@doc_ref_no, '')) ELSE
  (SELECT count(*) FROM so_header WHERE client = coalesce(@client, '') AND doc_ref_no = coalesce(@doc_ref_no, '')) END);
