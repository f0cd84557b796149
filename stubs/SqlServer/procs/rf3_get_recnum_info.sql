-- rf3_get_recnum_info: the attributes of one stock record (rec_num) with its item's capture flags.
SELECT t.client, t.item_no, t.grade, p.bonded_flag, p.batch_no_flag, t.batch_no, p.lot_no_flag, t.lot_no, p.expiry_date_flag, t.expiry_date, p.mfg_date_flag, t.mfg_date,
  p.item_size_flag, t.item_size, p.item_color_flag, t.item_color, p.item_class_flag, t.item_class, p.serial_no_flag AS serial_no_tracking_flag, p.country_origin_flag,
  t.country_origin, p.supplier_flag, t.supplier
FROM stock t LEFT JOIN product p ON p.client = t.client AND p.item_no = t.item_no WHERE t.rec_num = coalesce(@rec_num, 0);
