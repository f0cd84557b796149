-- rf3_get_wo: a works order's status, assignee and movement type.
SELECT status, assigned_to, movement FROM works_order WHERE wo_no = coalesce(@wo_no, '');
