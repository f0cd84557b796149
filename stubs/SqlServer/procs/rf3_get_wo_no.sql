-- rf3_get_wo_no: the open works order of a movement type (R: replenishment, P: pick) assigned to the operator, '' if none.
INSERT OR REPLACE INTO _out VALUES('@wo_no', coalesce((SELECT max(wo_no) FROM works_order WHERE assigned_to = coalesce(@operator, '')
  AND substr(upper(coalesce(movement, '')), 1, 1) = upper(substr(coalesce(@movement_type, ''), 1, 1)) AND coalesce(status, '') NOT IN ('CLOSED', 'CANCELLED', 'PICKED')), ''));
