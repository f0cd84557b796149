-- rf3_get_sku_info: resolves a SKU (barcode) to its item, pack UOM and lowest-UOM qty per scan, with the item's flags.
-- attributes_validity: OK, or the name of an attribute the item requires that the SKU does not carry.
SELECT b.item_no, b.uom AS pack_uom, p.lowest_uom AS base_uom, b.luom_qty AS convert_qty, p.lowest_uom, b.luom_qty, b.item_size, b.item_color, b.item_class, b.country_origin,
  p.item_description, p.status AS item_status, p.item_size_flag, p.item_color_flag, p.item_class_flag, p.country_origin_flag,
  CASE WHEN p.item_size_flag = 'Y' AND coalesce(b.item_size, '') = '' THEN 'ITEM SIZE' WHEN p.item_color_flag = 'Y' AND coalesce(b.item_color, '') = '' THEN 'ITEM COLOR'
    WHEN p.item_class_flag = 'Y' AND coalesce(b.item_class, '') = '' THEN 'ITEM CLASS' WHEN p.country_origin_flag = 'Y' AND coalesce(b.country_origin, '') = '' THEN 'COUNTRY OF ORIGIN'
    ELSE 'OK' END AS attributes_validity,
  p.batch_no_flag, p.lot_no_flag, p.expiry_date_flag, p.mfg_date_flag, p.supplier_flag, p.owner_flag, p.serial_no_flag
FROM product_barcode b JOIN product p ON p.client = b.client AND p.item_no = b.item_no WHERE b.client = coalesce(@client, '') AND b.barcode_no = coalesce(@sku_no, '');
