-- rf3_receipt_get_last_receipt_detail_line_no: RETURN = the receipt's highest receipt-detail line no (0: none).
INSERT OR REPLACE INTO _out VALUES('RETURN', (SELECT coalesce(max(line_no), 0) FROM receipt_detail WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '')));
