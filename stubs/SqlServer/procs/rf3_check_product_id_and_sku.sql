-- rf3_check_product_id_and_sku: RETURN 0 when @item_no is an item of the client, 1 when it is one of its SKUs (barcodes), else -1.
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN EXISTS(SELECT 1 FROM product WHERE client = coalesce(@client, '') AND item_no = coalesce(@item_no, '')) THEN 0
  WHEN EXISTS(SELECT 1 FROM product_barcode WHERE client = coalesce(@client, '') AND barcode_no = coalesce(@item_no, '')) THEN 1 ELSE -1 END);
