-- rf3_get_new_outer_carton_no: the next outer carton number (not yet used by any carton) in @carton_no.
INSERT OR IGNORE INTO number_series(series, prefix, next_no) VALUES('OUTER_CARTON', 'OC', 1);
UPDATE number_series SET next_no = next_no + 1 WHERE series = 'OUTER_CARTON' AND EXISTS(SELECT 1 FROM carton WHERE carton_no = prefix || next_no);
INSERT OR REPLACE INTO _out VALUES('@carton_no', (SELECT prefix || next_no FROM number_series WHERE series = 'OUTER_CARTON'));
UPDATE number_series SET next_no = next_no + 1 WHERE series = 'OUTER_CARTON';
