-- rf3_get_product_list: a client's items matching @item_pattern (@search_type '1': start of item no or description, else any
-- part; @sku_flag 'Y': also the start of a barcode), active only when @active_flag = 'Y', serialised only when
-- @serial_flag = 'Y'; with @serial_no, only the items that serial is recorded against.
SELECT p.item_no, p.item_description, p.status, p.lowest_uom FROM product p
WHERE p.client = coalesce(@client, '')
  AND (coalesce(@active_flag, 'N') <> 'Y' OR p.status = 'ACTIVE')
  AND (coalesce(@serial_flag, 'N') <> 'Y' OR coalesce(p.serial_no_flag, 'N') NOT IN ('', 'N'))
  AND (coalesce(@serial_no, '') = '' OR EXISTS(SELECT 1 FROM serial s WHERE s.client = p.client AND s.item_no = p.item_no AND s.serial_no = @serial_no))
  AND (coalesce(@item_pattern, '') = ''
       OR p.item_no LIKE CASE WHEN coalesce(@search_type, '1') = '1' THEN '' ELSE '%' END || @item_pattern || '%'
       OR p.item_description LIKE CASE WHEN coalesce(@search_type, '1') = '1' THEN '' ELSE '%' END || @item_pattern || '%'
       OR (coalesce(@sku_flag, 'N') = 'Y' AND EXISTS(SELECT 1 FROM product_barcode b WHERE b.client = p.client AND b.item_no = p.item_no AND b.barcode_no LIKE @item_pattern || '%')))
ORDER BY p.item_no;
