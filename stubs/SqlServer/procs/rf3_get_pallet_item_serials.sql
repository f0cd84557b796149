-- rf3_get_pallet_item_serials: the serials of one item in stock on a pallet.
SELECT serial_no FROM serial WHERE client = coalesce(@client, '') AND pallet_no = coalesce(@pallet_no, '') AND item_no = coalesce(@item_no, '') AND amh_status = 'M' ORDER BY serial_no;
