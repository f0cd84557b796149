-- rf3_query_serial: a serial's current record (the one in stock, else the latest) with its item, stock record and history;
-- @item_no narrows it to one item when given. occurrences: how many records the serial has.
SELECT s.item_no, coalesce(p.item_description, '') AS item_description, coalesce(p.status, '') AS item_status, t.uom, t.grade, t.batch_no, t.lot_no, s.rec_num,
  coalesce(s.warehouse, t.warehouse) AS warehouse, coalesce(s.location, t.location) AS location, s.pallet_no, s.carton_no, s.status, s.receipt_date, s.picked_date,
  coalesce(s.amh_status, '') AS amh_status, s.pallet_no_receipt, s.carton_no_receipt, s.pallet_no_despatch, s.carton_no_despatch, s.receipt_no,
  coalesce(s.receipt_line_no, 0) AS receipt_line_no, s.so_no, s.warranty_no, s.pick_wo_no, t.item_size, t.item_color, t.item_class,
  (SELECT count(*) FROM serial WHERE client = s.client AND serial_no = s.serial_no AND (coalesce(@item_no, '') = '' OR item_no = @item_no)) AS occurrences
FROM serial s LEFT JOIN stock t ON t.rec_num = s.rec_num LEFT JOIN product p ON p.client = s.client AND p.item_no = s.item_no
WHERE s.client = coalesce(@client, '') AND s.serial_no = coalesce(@serial_no, '') AND (coalesce(@item_no, '') = '' OR s.item_no = @item_no)
ORDER BY s.amh_status = 'M' DESC, s.rowid DESC LIMIT 1;
