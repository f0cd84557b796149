-- rf3_get_new_pallet_no: the next pallet number (not yet used by any pallet) in @pallet_no.
INSERT OR IGNORE INTO number_series(series, prefix, next_no) VALUES('PALLET', 'P', 1);
UPDATE number_series SET next_no = next_no + 1 WHERE series = 'PALLET' AND EXISTS(SELECT 1 FROM pallet WHERE pallet_no = prefix || next_no);
INSERT OR REPLACE INTO _out VALUES('@pallet_no', (SELECT prefix || next_no FROM number_series WHERE series = 'PALLET'));
UPDATE number_series SET next_no = next_no + 1 WHERE series = 'PALLET';
