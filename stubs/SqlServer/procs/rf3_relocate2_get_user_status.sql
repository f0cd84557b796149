-- rf3_relocate2_get_user_status: the operator's relocation in progress in @warehouse: its mobile location and pallet ('' when none).
INSERT OR REPLACE INTO _out VALUES('@mobile_location', coalesce((SELECT mobile_location FROM relocate_mobile WHERE warehouse = coalesce(@warehouse, '') AND operator = coalesce(@operator, '')), ''));
INSERT OR REPLACE INTO _out VALUES('@pallet_no', coalesce((SELECT pallet_no FROM relocate_mobile WHERE warehouse = coalesce(@warehouse, '') AND operator = coalesce(@operator, '')), ''));
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', '0');
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE WHEN (SELECT value FROM _out WHERE name = '@pallet_no') = '' THEN 'No activity.' ELSE 'In progress.' END);
