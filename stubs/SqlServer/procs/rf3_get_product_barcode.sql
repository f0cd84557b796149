-- rf3_get_product_barcode: the barcodes (SKUs) mapped to an item.
SELECT barcode_no, uom, luom_qty, item_size, item_color, item_class, country_origin FROM product_barcode
WHERE client = coalesce(@client, '') AND item_no = coalesce(@item_no, '') ORDER BY barcode_no;
