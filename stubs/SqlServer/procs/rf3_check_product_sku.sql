-- rf3_check_product_sku: RETURN 0 when the SKU (barcode) is mapped for the client, else -1.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN EXISTS(SELECT 1 FROM product_barcode WHERE client = coalesce(@client, '') AND barcode_no = coalesce(@sku_no, '')) THEN 0 ELSE -1 END);
