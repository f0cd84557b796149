-- rf3a_get_compatible_recnum: a stock record of the receipt with the same item, grade and attributes (NULL attribute: not
-- tracked, any value). RETURN 0 with @rec_num when found, -1 with @rec_num 0 when not.
INSERT OR REPLACE INTO _out VALUES('@rec_num', coalesce((SELECT max(rec_num) FROM stock WHERE client = coalesce(@client, '') AND receipt_no = coalesce(@receipt_no, '')
  AND item_no = coalesce(@item_no, '') AND coalesce(grade, '') = coalesce(@grade, '')
  AND (@lot_no IS NULL OR lot_no = @lot_no) AND (@batch_no IS NULL OR batch_no = @batch_no) AND (@supplier IS NULL OR supplier = @supplier) AND (@owner IS NULL OR owner = @owner)
  AND (@expiry_date IS NULL OR expiry_date = CASE WHEN @expiry_date LIKE '1900%' THEN '' ELSE @expiry_date END)
  AND (@mfg_date IS NULL OR mfg_date = CASE WHEN @mfg_date LIKE '1900%' THEN '' ELSE @mfg_date END)
  AND (@item_size IS NULL OR item_size = @item_size) AND (@item_color IS NULL OR item_color = @item_color) AND (@item_class IS NULL OR item_class = @item_class)
  AND (@custom_lot_no IS NULL OR custom_lot_no = @custom_lot_no) AND (@country_origin IS NULL OR country_origin = @country_origin)
  AND (@ppq_packing IS NULL OR ppq_packing = @ppq_packing) AND (@ppq_qty IS NULL OR ppq_qty = @ppq_qty) AND (@catch_weight IS NULL OR catch_weight = @catch_weight)
  AND (@item_height IS NULL OR item_height = @item_height) AND (@item_width IS NULL OR item_width = @item_width) AND (@item_depth IS NULL OR item_depth = @item_depth)
  AND (@item_weight IS NULL OR item_weight = @item_weight)), 0));
INSERT OR REPLACE INTO _out VALUES('RETURN', CASE WHEN (SELECT value FROM _out WHERE name = '@rec_num') > 0 THEN 0 ELSE -1 END);
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = 'RETURN') = 0 THEN 'Compatible stock record found.' ELSE 'No compatible stock record.' END);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', (SELECT value FROM _out WHERE name = 'RETURN'));
