-- rf3_get_so_serials: serials recorded against a sales order, for one item or (blank @item_no) all.
SELECT s.serial_no, s.item_no, coalesce(p.item_description, '') AS item_description
FROM serial s LEFT JOIN product p ON p.client = s.client AND p.item_no = s.item_no
WHERE s.client = coalesce(@client, '') AND s.so_no = coalesce(@so_no, '') AND (coalesce(@item_no, '') = '' OR s.item_no = @item_no)
ORDER BY s.item_no, s.serial_no;
