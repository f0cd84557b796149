-- rf3_pick_get_new_so_no: creates an ad-hoc sales order header (WAITING) for @customer under the next SO number and returns it in @so_no.
INSERT OR IGNORE INTO number_series(series, prefix, next_no) VALUES('SO', 'SO', 1);
INSERT OR REPLACE INTO _out VALUES('@so_no', (SELECT prefix || next_no FROM number_series WHERE series = 'SO'));
UPDATE number_series SET next_no = next_no + 1 WHERE series = 'SO';
INSERT INTO so_header(client, so_no, doc_ref_no, customer, order_type, status, status2, full_pick_flag, back_order_flag, delivery_date, despatch_station, despatch_warehouse, picking_instructions, packing_instructions, delivery_instructions, maker)
SELECT coalesce(@client, ''), value, '', coalesce(@customer, ''), 'ADHOC', 'WAITING', 'WAITING', 'N', 'N', strftime('%Y-%m-%d 00:00:00', 'now'), '', '', '', '', '', coalesce(@operator, '')
FROM _out WHERE name = '@so_no';
