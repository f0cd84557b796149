-- rf3_wrapper_delete_product_barcode: removes a barcode (SKU) mapping of the client. Status as first row.
DELETE FROM product_barcode WHERE client = coalesce(@client, '') AND barcode_no = coalesce(@barcode_no, '');
SELECT CASE WHEN changes() > 0 THEN 0 ELSE -1 END AS sqlstatus, CASE WHEN changes() > 0 THEN 'Barcode ' || @barcode_no || ' unmapped.'
  ELSE 'Barcode ' || coalesce(@barcode_no, '') || ' is not mapped.' END AS sqlmsg, '' AS sqlmsg2;
