-- rf3_get_product_info: one item's master attributes and capture flags.
SELECT item_description, product_class, product_group, category, status, bonded_flag, batch_no_flag, lot_no_flag, expiry_date_flag, mfg_date_flag, item_size_flag,
  item_color_flag, item_class_flag, weight_required_flag, dimensions_flag, serial_no_flag, serial_length, num_serial, supplier_flag, owner_flag, country_origin_flag,
  nonstandard_pack_flag, others_flag, catch_weight_flag, remarks, remark2, lowest_uom, default_grade, default_country_origin, image_filename
FROM product WHERE client = coalesce(@client, '') AND item_no = coalesce(@item_no, '');
