-- rf3_get_new_return_carton_no: allocates a carton number for returned serials: the next number of series RETURN_CARTON not yet used by carton in @carton_no.
INSERT OR IGNORE INTO number_series(series, prefix, next_no) VALUES ('RETURN_CARTON', 'RC', 1);
UPDATE number_series SET next_no = 1 + max(next_no, (SELECT coalesce(max(CAST(substr(carton_no, length(number_series.prefix) + 1) AS INTEGER)), 0) + 1 FROM carton
  WHERE carton_no LIKE number_series.prefix || '%' AND substr(carton_no, length(number_series.prefix) + 1) GLOB '[0-9]*')) WHERE series = 'RETURN_CARTON';
INSERT OR REPLACE INTO _out SELECT '@carton_no', prefix || printf('%07d', next_no - 1) FROM number_series WHERE series = 'RETURN_CARTON';
