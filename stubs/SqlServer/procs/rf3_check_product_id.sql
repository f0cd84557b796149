-- rf3_check_product_id: RETURN 0 when the item exists for the client, else -1.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN EXISTS(SELECT 1 FROM product WHERE client = coalesce(@client, '') AND item_no = coalesce(@item_no, '')) THEN 0 ELSE -1 END);
