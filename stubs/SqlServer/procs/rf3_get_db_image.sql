-- rf3_get_db_image: a stored image (e.g. DELIVERY_POD signature) in @image_data; NULL when there is none.
INSERT OR REPLACE INTO _out VALUES('@image_data', (SELECT image_data FROM db_image WHERE table_name = coalesce(@table_name, '') AND record_id = coalesce(@record_id, '')));
