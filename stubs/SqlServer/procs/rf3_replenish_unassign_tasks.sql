-- rf3_replenish_unassign_tasks: hands the operator's open replenishment tasks of works order @wo_no ('*': all) back as unassigned. RETURN: tasks released.
UPDATE stock_movement SET assigned_to = '' WHERE client = coalesce(@client, '') AND movement_type = 'REPLENISH' AND status <> 'CLOSED' AND assigned_to = coalesce(@operator, '')
  AND (coalesce(@wo_no, '*') = '*' OR works_order = @wo_no);
INSERT OR REPLACE INTO _out VALUES('RETURN', changes());
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', '0');
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', (SELECT value FROM _out WHERE name = 'RETURN') || ' replenishment tasks unassigned.');
