-- rf3_wrapper_get_parameters: the codes of a parameter list (@reference ITEM_SIZE, COLOR, ITEM_CLASS, COUNTRY) with their descriptions.
SELECT param_code, param_desc FROM parameter WHERE reference = coalesce(@reference, '') ORDER BY param_code;
