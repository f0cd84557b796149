-- rf3_despatch_get_load_summary_pallets: the pallets of one type (SO_PALLET / DESPATCH_PALLET) put on a load summary;
-- loaded: 'Y' once loaded onto the truck.
SELECT pallet_no, coalesce(loaded, 'N') AS loaded FROM load_summary_pallet WHERE load_summary_no = coalesce(@load_summary_no, '') AND pallet_type = coalesce(@pallet_type_list, 'SO_PALLET') ORDER BY rowid;
