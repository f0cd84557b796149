-- rf3_get_serial_nos: a client's serials starting with @serial_pattern, for one item or (blank) all.
SELECT serial_no, item_no, status, pallet_no, location FROM serial
WHERE client = coalesce(@client, '') AND (coalesce(@item_no, '') = '' OR item_no = @item_no) AND serial_no LIKE coalesce(@serial_pattern, '') || '%'
ORDER BY serial_no;
