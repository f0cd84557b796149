-- rf3_pick_get_new_so_no: the next sales order number (not yet used by an order) for an ad-hoc order of @customer, in @so_no;
-- the header is written afterwards by rf3_pick_create_so_header (Create SO Header).
INSERT OR IGNORE INTO number_series(series, prefix, next_no) VALUES('SO', 'SO', 1);
UPDATE number_series SET next_no = next_no + 1 WHERE series = 'SO' AND EXISTS(SELECT 1 FROM so_header WHERE so_no = prefix || next_no);
INSERT OR REPLACE INTO _out VALUES('@so_no', (SELECT prefix || next_no FROM number_series WHERE series = 'SO'));
UPDATE number_series SET next_no = next_no + 1 WHERE series = 'SO';
