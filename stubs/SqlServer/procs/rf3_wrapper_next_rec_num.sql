-- rf3_wrapper_next_rec_num: allocates a new stock record number (rec_num) in @next_num, above every one in use.
INSERT OR IGNORE INTO number_series(series, prefix, next_no) VALUES ('REC_NUM', '', 1);
UPDATE number_series SET next_no = 1 + max(next_no, (SELECT coalesce(max(rec_num), 0) + 1 FROM stock), (SELECT coalesce(max(rec_num), 0) + 1 FROM serial)) WHERE series = 'REC_NUM';
INSERT OR REPLACE INTO _out SELECT '@next_num', next_no - 1 FROM number_series WHERE series = 'REC_NUM';
