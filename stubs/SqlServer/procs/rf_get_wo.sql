-- rf_get_wo: a works order's status (legacy screens).
SELECT status FROM works_order WHERE wo_no = coalesce(@wo_no, '');
