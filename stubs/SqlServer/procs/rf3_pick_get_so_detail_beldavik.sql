-- rf3_pick_get_so_detail_beldavik: sales order lines with the first stock record (pallet, zone, location) holding the line's item.
SELECT d.item_no, d.qty, d.qty_picked, d.uom, d.grade, d.lot_no, d.batch_no, d.custom_lot, coalesce(t.pallet_no, '') AS pallet_no,
       coalesce(l.zone, '') AS zone, coalesce(pl.location, '') AS location, d.item_description, coalesce(t.rec_num, 0) AS rec_num, d.line_no, d.remarks
FROM so_detail d
LEFT JOIN stock t ON t.rec_num = (SELECT s.rec_num FROM stock s WHERE s.client = d.client AND s.item_no = d.item_no AND s.qty > 0
                                  AND (coalesce(d.grade, '') = '' OR s.grade = d.grade) ORDER BY s.rec_num LIMIT 1)
LEFT JOIN pallet pl ON pl.pallet_no = t.pallet_no
LEFT JOIN location l ON l.warehouse = pl.warehouse AND l.location = pl.location
WHERE d.client = coalesce(@client, '') AND d.so_no = coalesce(@so_no, '') ORDER BY d.line_no;
