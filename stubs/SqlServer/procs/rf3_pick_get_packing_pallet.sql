-- rf3_pick_get_packing_pallet: the pack (shipping) pallets already picked onto for a pick order.
SELECT DISTINCT pallet_no FROM despatch_detail WHERE client = coalesce(@client, '') AND wo_no = coalesce(@wo_no, '') ORDER BY pallet_no;
