-- rf3_get_client_customers: a client's customers whose code starts with the typed pattern.
SELECT customer, customer_name, contact_person, street, building, street3, town, state, country, post_code, phone, fax
FROM customer WHERE client = coalesce(@client, '') AND customer LIKE coalesce(@customer_pattern, '') || '%' ORDER BY customer;
