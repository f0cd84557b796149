-- rf3_get_stock_locations: locations of a warehouse holding stock of the client, with the number of pallets there.
SELECT location, count(DISTINCT pallet_no) AS pallet_count FROM stock
WHERE warehouse = coalesce(@warehouse, '') AND client = coalesce(@client, '') AND qty > 0 GROUP BY location ORDER BY location;
