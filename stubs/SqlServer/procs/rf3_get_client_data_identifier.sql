-- rf3_get_client_data_identifier: a client's data identifier (scan prefix) per data type (clsDataIdentifier).
SELECT di_type, data_identifier FROM client_data_identifier WHERE client = coalesce(@client, '') ORDER BY seq, di_type;
