-- rf3_wrapper_order_type_get: the order types of a category (blank @order_type: all).
SELECT order_type FROM order_type WHERE order_category = coalesce(@order_category, '') AND (coalesce(@order_type, '') = '' OR order_type = @order_type) ORDER BY rowid;
