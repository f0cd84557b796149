-- rf3_util_swap_recording_serial: replaces serial @old_serial_no recorded against sales order @so_no for @item_no by @new_serial_no:
-- an unrecorded serial of the item in stock trades places with it, an unknown one takes its number.
-- @sqlstatus -1 old serial not recorded on the order, -2 new serial of another item or already recorded, 0 swapped.
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', CASE
  WHEN NOT EXISTS(SELECT 1 FROM serial WHERE client = coalesce(@client, '') AND serial_no = coalesce(@old_serial_no, '') AND item_no = coalesce(@item_no, '') AND coalesce(so_no, '') = coalesce(@so_no, '') AND coalesce(so_no, '') <> '') THEN '-1'
  WHEN coalesce(@new_serial_no, '') = '' OR EXISTS(SELECT 1 FROM serial WHERE client = @client AND serial_no = @new_serial_no AND (item_no <> @item_no OR coalesce(so_no, '') <> '')) THEN '-2'
  ELSE '0' END);
UPDATE serial SET serial_no = CASE serial_no WHEN @old_serial_no THEN @new_serial_no ELSE @old_serial_no END
WHERE client = @client AND serial_no IN (@old_serial_no, @new_serial_no) AND (SELECT value FROM _out WHERE name = '@sqlstatus') = '0';
UPDATE despatch_detail SET serial_no = @new_serial_no WHERE client = @client AND so_no = @so_no AND serial_no = @old_serial_no AND (SELECT value FROM _out WHERE name = '@sqlstatus') = '0';
INSERT OR REPLACE INTO _out VALUES('RETURN', CAST((SELECT value FROM _out WHERE name = '@sqlstatus') AS INTEGER));
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', CASE (SELECT value FROM _out WHERE name = '@sqlstatus')
  WHEN '-1' THEN 'Serial ' || coalesce(@old_serial_no, '') || ' of item ' || coalesce(@item_no, '') || ' is not recorded on sales order ' || coalesce(@so_no, '') || '.'
  WHEN '-2' THEN 'Serial ' || coalesce(@new_serial_no, '') || ' cannot be used.' ELSE 'Serial ' || @old_serial_no || ' replaced by ' || @new_serial_no || '.' END);
