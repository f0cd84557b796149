-- rf3_replenish_assign_tasks: assigns the client's unassigned open replenishment tasks to the operator under one works order
-- (the operator's own, else a new RP number, in @wo_no). RETURN: number of the operator's open tasks (0: none).
INSERT OR IGNORE INTO number_series(series, prefix, next_no) VALUES('REPLENISH', 'RP', 1);
INSERT OR REPLACE INTO _out VALUES('@wo_no', coalesce((SELECT max(works_order) FROM stock_movement WHERE client = coalesce(@client, '') AND movement_type = 'REPLENISH' AND status <> 'CLOSED'
  AND assigned_to = coalesce(@operator, '') AND coalesce(works_order, '') <> ''), (SELECT prefix || next_no FROM number_series WHERE series = 'REPLENISH')));
UPDATE number_series SET next_no = next_no + 1 WHERE series = 'REPLENISH' AND prefix || next_no = (SELECT value FROM _out WHERE name = '@wo_no');
UPDATE stock_movement SET assigned_to = @operator, works_order = (SELECT value FROM _out WHERE name = '@wo_no')
WHERE client = coalesce(@client, '') AND movement_type = 'REPLENISH' AND status <> 'CLOSED' AND coalesce(assigned_to, '') IN ('', @operator) AND coalesce(@operator, '') <> '';
INSERT OR REPLACE INTO _out VALUES('RETURN', (SELECT count(*) FROM stock_movement WHERE client = coalesce(@client, '') AND movement_type = 'REPLENISH' AND status <> 'CLOSED' AND assigned_to = coalesce(@operator, '')));
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CAST((SELECT value FROM _out WHERE name = 'RETURN') AS TEXT));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', (SELECT value FROM _out WHERE name = 'RETURN') || ' replenishment tasks assigned.');
