-- rf3_wrapper_update_product_barcode: maps a barcode (SKU) to an item with its pack UOM, lowest-UOM qty (@convert_qty, sent as
-- text) and attributes: a new mapping or an update of the existing one. Status as first row (-1 item unknown, -2 qty not
-- positive, -3 pack UOM not an UOM of the item, -4 barcode blank; 0 OK).
INSERT OR REPLACE INTO _out VALUES('s', CASE WHEN NOT EXISTS(SELECT 1 FROM product WHERE client = coalesce(@client, '') AND item_no = coalesce(@item_no, '')) THEN -1
  WHEN coalesce(CAST(@convert_qty AS REAL), 0) <= 0 THEN -2
  WHEN NOT EXISTS(SELECT 1 FROM product_uom WHERE client = @client AND item_no = @item_no AND uom = coalesce(@pack_uom, '')) THEN -3
  WHEN coalesce(@barcode_no, '') = '' THEN -4 ELSE 0 END);
UPDATE product_barcode SET item_no = @item_no, uom = @pack_uom, luom_qty = CAST(@convert_qty AS REAL), item_size = coalesce(@item_size, ''), item_color = coalesce(@item_color, ''),
  item_class = coalesce(@item_class, ''), country_origin = coalesce(@country_origin, '') WHERE client = @client AND barcode_no = @barcode_no AND (SELECT value FROM _out WHERE name = 's') = 0;
INSERT INTO product_barcode(client, item_no, barcode_no, uom, luom_qty, item_size, item_color, item_class, country_origin)
SELECT @client, @item_no, @barcode_no, @pack_uom, CAST(@convert_qty AS REAL), coalesce(@item_size, ''), coalesce(@item_color, ''), coalesce(@item_class, ''), coalesce(@country_origin, '')
WHERE (SELECT value FROM _out WHERE name = 's') = 0 AND NOT EXISTS(SELECT 1 FROM product_barcode WHERE client = @client AND barcode_no = @barcode_no);
SELECT value AS sqlstatus, CASE value WHEN 0 THEN 'Barcode ' || @barcode_no || ' mapped to item ' || @item_no || '.' WHEN -1 THEN 'Item ' || coalesce(@item_no, '') || ' not found.'
  WHEN -2 THEN 'Convert qty must be more than 0.' WHEN -3 THEN 'UOM ' || coalesce(@pack_uom, '') || ' is not a UOM of item ' || @item_no || '.' ELSE 'Barcode must be given.' END AS sqlmsg,
  '' AS sqlmsg2 FROM _out WHERE name = 's';
