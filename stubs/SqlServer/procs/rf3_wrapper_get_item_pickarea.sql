-- rf3_wrapper_get_item_pickarea: the pick-face locations configured for an item.
SELECT warehouse, location, grade, max_qty, pick_unit FROM item_pickarea WHERE client = coalesce(@client, '') AND item_no = coalesce(@item_no, '') ORDER BY warehouse, location;
