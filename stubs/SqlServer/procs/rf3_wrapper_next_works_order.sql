-- rf3_wrapper_next_works_order: allocates a new works-order number: the next number of series WORKS_ORDER not yet used by works_order in @order.
INSERT OR IGNORE INTO number_series(series, prefix, next_no) VALUES ('WORKS_ORDER', 'WO', 1);
UPDATE number_series SET next_no = 1 + max(next_no, (SELECT coalesce(max(CAST(substr(wo_no, length(number_series.prefix) + 1) AS INTEGER)), 0) + 1 FROM works_order
  WHERE wo_no LIKE number_series.prefix || '%' AND substr(wo_no, length(number_series.prefix) + 1) GLOB '[0-9]*')) WHERE series = 'WORKS_ORDER';
INSERT OR REPLACE INTO _out SELECT '@order', prefix || printf('%07d', next_no - 1) FROM number_series WHERE series = 'WORKS_ORDER';
