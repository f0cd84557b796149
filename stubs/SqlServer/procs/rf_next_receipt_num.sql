-- rf_next_receipt_num: allocates a new receipt number (legacy screens): the next number of series RECEIPT not yet used by receipt_master in @receipt.
INSERT OR IGNORE INTO number_series(series, prefix, next_no) VALUES ('RECEIPT', 'R', 1);
UPDATE number_series SET next_no = 1 + max(next_no, (SELECT coalesce(max(CAST(substr(receipt_no, length(number_series.prefix) + 1) AS INTEGER)), 0) + 1 FROM receipt_master
  WHERE receipt_no LIKE number_series.prefix || '%' AND substr(receipt_no, length(number_series.prefix) + 1) GLOB '[0-9]*')) WHERE series = 'RECEIPT';
INSERT OR REPLACE INTO _out SELECT '@receipt', prefix || printf('%07d', next_no - 1) FROM number_series WHERE series = 'RECEIPT';
