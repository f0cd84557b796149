-- Stand-in for the site's SQL Server WMS database: the tables the stand-in's procedures read and
-- write (SQLite). Plain CREATE TABLE statements; helpers append theirs. Columns: TEXT, INTEGER, REAL.

-- Site settings (rf3_get_site_info), one row; flags 'Y'/'N'.
CREATE TABLE site_info (company TEXT, licence_check_required TEXT, putaway_allow_location_change TEXT, receiving_allow_multiple_pallets TEXT);

-- Operators. password holds what the client sends as @password (Cipher_Code of user id and password).
CREATE TABLE users (userid TEXT PRIMARY KEY, username TEXT, password TEXT, password_plain TEXT, user_group TEXT, access_lvl INTEGER, user_type TEXT, warehouse TEXT, language TEXT, date_format TEXT, status TEXT, logged_in TEXT, last_login TEXT, last_logout TEXT, version_no TEXT);
CREATE TABLE user_task (userid TEXT, task_id TEXT);
CREATE TABLE user_warehouse (userid TEXT, warehouse TEXT);
-- station_type 'C' receipt/check-in, 'D' despatch
CREATE TABLE user_station (userid TEXT, station_type TEXT, warehouse TEXT, station TEXT);
-- task_id '' = the client for every task, else only for that task (@task_id of rf3_get_operator_clients)
CREATE TABLE user_client (userid TEXT, client TEXT, task_id TEXT);

CREATE TABLE warehouse (warehouse TEXT PRIMARY KEY, warehouse_name TEXT, checkdigit_flag TEXT, autozone_flag TEXT, promptpalletmerge_flag TEXT);
CREATE TABLE location (warehouse TEXT, location TEXT, zone TEXT, aisle TEXT, bay TEXT, level TEXT, slot TEXT, checkdigit TEXT, zone_type TEXT, storage TEXT, pick_hold TEXT, status TEXT, bonded TEXT, allocated TEXT, phy_height REAL, phy_width REAL, phy_depth REAL, phy_volume REAL, height REAL, width REAL, depth REAL, volume REAL, weight REAL, multi_sku TEXT, pallet_unit INTEGER, sku_pallet_unit TEXT, PRIMARY KEY (warehouse, location));

CREATE TABLE field_label (language TEXT, org_name TEXT, ud_name TEXT);
CREATE TABLE grade (grade TEXT PRIMARY KEY, description TEXT, bonded_flag TEXT);
CREATE TABLE uom (uom TEXT PRIMARY KEY, description TEXT, no_of_decimals INTEGER);

CREATE TABLE client (client TEXT PRIMARY KEY, client_name TEXT, status TEXT);
CREATE TABLE product (client TEXT, item_no TEXT, item_description TEXT, product_class TEXT, product_group TEXT, category TEXT, status TEXT, bonded_flag TEXT, batch_no_flag TEXT, lot_no_flag TEXT, expiry_date_flag TEXT, mfg_date_flag TEXT, item_size_flag TEXT, item_color_flag TEXT, item_class_flag TEXT, weight_required_flag TEXT, dimensions_flag TEXT, serial_no_flag TEXT, serial_length TEXT, num_serial TEXT, supplier_flag TEXT, owner_flag TEXT, country_origin_flag TEXT, nonstandard_pack_flag TEXT, others_flag TEXT, catch_weight_flag TEXT, remarks TEXT, remark2 TEXT, lowest_uom TEXT, default_grade TEXT, default_country_origin TEXT, image_filename TEXT, PRIMARY KEY (client, item_no));
-- luom_equivalent: quantity of the lowest UOM in one of this UOM
CREATE TABLE product_uom (client TEXT, item_no TEXT, uom TEXT, uom_sequence INTEGER, child_uom TEXT, child_uom_qty REAL, luom_equivalent REAL, item_height REAL, item_width REAL, item_depth REAL, item_weight REAL, item_volume REAL, PRIMARY KEY (client, item_no, uom));
CREATE TABLE product_barcode (client TEXT, item_no TEXT, barcode_no TEXT, uom TEXT, luom_qty REAL, item_size TEXT, item_color TEXT, item_class TEXT, country_origin TEXT);

-- Stock: pallets, stock records (rec_num) on pallets/cartons, cartons and serial numbers.
CREATE TABLE pallet (pallet_no TEXT PRIMARY KEY, client TEXT, warehouse TEXT, location TEXT, pl_status TEXT, assigned_putaway_location TEXT, receipt_no TEXT, pallet_height REAL, pallet_width REAL, pallet_depth REAL, pallet_weight REAL);
CREATE TABLE stock (rec_num INTEGER PRIMARY KEY, client TEXT, item_no TEXT, pallet_no TEXT, carton_no TEXT, uom TEXT, qty REAL, qty_booked REAL, qty_rcvd REAL, grade TEXT, batch_no TEXT, lot_no TEXT, custom_lot_no TEXT, item_size TEXT, item_color TEXT, item_class TEXT, expiry_date TEXT, mfg_date TEXT, country_origin TEXT, supplier TEXT, owner TEXT, receipt_no TEXT);
CREATE TABLE carton (carton_no TEXT PRIMARY KEY, client TEXT, pallet_no TEXT, item_no TEXT, rec_num INTEGER, uom TEXT, qty REAL, outer_carton_no TEXT);
CREATE TABLE serial (client TEXT, serial_no TEXT, item_no TEXT, rec_num INTEGER, pallet_no TEXT, carton_no TEXT, status TEXT, receipt_no TEXT, receipt_date TEXT);

-- Sales orders, works (pick) orders with their stock-movement tasks (picking, replenishment), pack-pallet lines.
CREATE TABLE IF NOT EXISTS customer(client TEXT, customer TEXT, customer_name TEXT, contact_person TEXT, street TEXT, building TEXT, street3 TEXT, town TEXT, state TEXT, country TEXT, post_code TEXT, phone TEXT, fax TEXT);
CREATE TABLE IF NOT EXISTS so_header(client TEXT, so_no TEXT, doc_ref_no TEXT, customer TEXT, order_type TEXT, status TEXT, status2 TEXT, full_pick_flag TEXT, back_order_flag TEXT, delivery_date TEXT, despatch_station TEXT, despatch_warehouse TEXT, picking_instructions TEXT, packing_instructions TEXT, delivery_instructions TEXT, maker TEXT);
CREATE TABLE IF NOT EXISTS so_detail(client TEXT, so_no TEXT, line_no INTEGER, item_no TEXT, item_description TEXT, uom TEXT, qty REAL, qty_picked REAL, grade TEXT, lot_no TEXT, batch_no TEXT, custom_lot TEXT, item_size TEXT, item_color TEXT, item_class TEXT, supplier TEXT, owner TEXT, origin_country TEXT, ppq_packing TEXT, ppq_qty REAL, udf1 TEXT, udf2 TEXT, udf3 TEXT, udf4 TEXT, udf5 TEXT, expiry_date TEXT, prod_date TEXT, remarks TEXT, status TEXT);
CREATE TABLE IF NOT EXISTS despatch_detail(dd_row_id INTEGER PRIMARY KEY, client TEXT, pallet_no TEXT, so_no TEXT, so_line_no INTEGER, wo_no TEXT, rec_num INTEGER, item_no TEXT, qty REAL, uom TEXT, serial_no TEXT);
CREATE TABLE IF NOT EXISTS works_order(client TEXT, wo_no TEXT PRIMARY KEY, status TEXT, movement TEXT, customer TEXT, so_no TEXT, ref_no TEXT, dlvr_date TEXT, pick_by_date TEXT, route TEXT, assigned_to TEXT, maker TEXT);
-- movement_type PICK (a pick-order task) or REPLENISH; status OPEN, CLOSED; carton_no: a whole carton allocated to the task.
CREATE TABLE IF NOT EXISTS stock_movement(row_id INTEGER PRIMARY KEY, client TEXT, works_order TEXT, task_no INTEGER, activity INTEGER, movement_type TEXT, sales_order TEXT, so_line_no INTEGER, rec_num INTEGER, item_no TEXT, uom TEXT, qty REAL, qty_moved REAL, grade TEXT, lot_no TEXT, batch_no TEXT, custom_lot_no TEXT, carton_no TEXT, pallet_from TEXT, warehouse_from TEXT, location_from TEXT, pallet_to TEXT, warehouse_to TEXT, location_to TEXT, despatch_station TEXT, status TEXT, assigned_to TEXT, remark TEXT, maker TEXT, create_date TEXT);
-- Truck loads and the pallets put on them (pallet_type SO_PALLET / DESPATCH_PALLET).
CREATE TABLE IF NOT EXISTS load_summary(load_summary_no TEXT PRIMARY KEY, warehouse TEXT, status TEXT, route TEXT, carrier TEXT, trucker TEXT, vehicle_no TEXT, driver TEXT, trip_type TEXT, load_date TEXT);
CREATE TABLE IF NOT EXISTS load_summary_pallet(load_summary_no TEXT, pallet_no TEXT, pallet_type TEXT, client TEXT, maker TEXT, loaded TEXT);
-- An operator's relocation in progress: the MOBILE location and the mobile pallet booked for it.
CREATE TABLE IF NOT EXISTS relocate_mobile(warehouse TEXT, operator TEXT, mobile_location TEXT, pallet_no TEXT);
-- Stock count exercises (count_type CYCLECOUNT / STOCKTAKE, status OPEN), their lines and counted serials/cartons.
CREATE TABLE IF NOT EXISTS stockcount(client TEXT, stockcount_no TEXT, warehouse TEXT, count_type TEXT, status TEXT, blind_count_flag TEXT, count_no INTEGER);
CREATE TABLE IF NOT EXISTS stockcount_trx(record_no INTEGER PRIMARY KEY, client TEXT, stockcount_no TEXT, warehouse TEXT, location TEXT, pallet_no TEXT, item_no TEXT, uom TEXT, grade TEXT, batch_no TEXT, lot_no TEXT, expiry_date TEXT, mfg_date TEXT, item_size TEXT, item_color TEXT, item_class TEXT, rec_num INTEGER, system_qty REAL, count_qty REAL, count_no INTEGER, status TEXT, remark TEXT, owner TEXT, maker TEXT);
CREATE TABLE IF NOT EXISTS stockcount_serial(client TEXT, stockcount_no TEXT, warehouse TEXT, location TEXT, pallet_no TEXT, carton_no TEXT, serial_no TEXT, count_no INTEGER, maker TEXT, item_no TEXT, grade TEXT, udf1 TEXT, udf2 TEXT, udf3 TEXT);
-- Next numbers handed out (series SO, OUTER_CARTON, ...): prefix || next_no.
CREATE TABLE IF NOT EXISTS number_series(series TEXT PRIMARY KEY, prefix TEXT, next_no INTEGER);
ALTER TABLE serial ADD COLUMN so_no TEXT;

-- Receiving (helper procsA): receipt headers (status DATA ENTRY / ASN ENTRY / CLOSED / CANCELLED), their ASN (expected)
-- lines, the lines received (receipt_detail: one per receive; qty_confirmed for pre-entered lines), purchase orders.
CREATE TABLE IF NOT EXISTS receipt_master(client TEXT, receipt_no TEXT, receipt_ref_no TEXT, client_po_no TEXT, receipt_type TEXT, loc_assign_flag TEXT, receipt_date TEXT, asn_flag TEXT, status TEXT, warehouse TEXT, receipt_station TEXT, remarks TEXT, supplier TEXT, customer TEXT, client_so_no TEXT, carrier TEXT, trucker TEXT, vehicle TEXT, container TEXT, maker TEXT, last_update TEXT, PRIMARY KEY (client, receipt_no));
CREATE TABLE IF NOT EXISTS receipt_asn(client TEXT, receipt_no TEXT, line_no INTEGER, item_no TEXT, item_description TEXT, qty_requested REAL, qty_received REAL, uom TEXT, grade TEXT, lot_no TEXT, batch_no TEXT, item_size TEXT, item_color TEXT, item_class TEXT, supplier TEXT, owner TEXT, country_origin TEXT, ppq_packing TEXT, ppq_qty REAL, remark TEXT, udf1 TEXT, udf2 TEXT, udf3 TEXT, udf4 TEXT, udf5 TEXT, expiry_date TEXT, prod_date TEXT, last_update TEXT);
CREATE TABLE IF NOT EXISTS receipt_detail(client TEXT, receipt_no TEXT, line_no INTEGER, status TEXT, pallet_no TEXT, carton_no TEXT, rec_num INTEGER, item_no TEXT, item_description TEXT, uom TEXT, qty REAL, qty_confirmed REAL, grade TEXT, lot_no TEXT, batch_no TEXT, custom_lot_no TEXT, item_size TEXT, item_color TEXT, item_class TEXT, expiry_date TEXT, mfg_date TEXT, catch_weight REAL, item_height REAL, item_width REAL, item_depth REAL, item_weight REAL, ppq_packing TEXT, ppq_qty REAL, country_origin TEXT, supplier TEXT, owner TEXT, udf1 TEXT, udf2 TEXT, udf3 TEXT, udf4 TEXT, udf5 TEXT, line_remark TEXT, po_no TEXT, po_line_no INTEGER, asn_line_no INTEGER, maker TEXT);
CREATE TABLE IF NOT EXISTS po_header(client TEXT, po_no TEXT, po_status TEXT, po_type TEXT, po_ref_no TEXT, po_remarks TEXT, supplier TEXT, req_delivery TEXT, create_date TEXT, PRIMARY KEY (client, po_no));
CREATE TABLE IF NOT EXISTS po_detail(client TEXT, po_no TEXT, line_no INTEGER, pd_status TEXT, item_no TEXT, item_description TEXT, qty REAL, qty_rcvd REAL, uom TEXT, grade TEXT, lot_no TEXT, batch_no TEXT, item_size TEXT, item_color TEXT, item_class TEXT, supplier TEXT, owner TEXT, country_origin TEXT, ppq_packing TEXT, ppq_qty REAL, udf1 TEXT, udf2 TEXT, udf3 TEXT, udf4 TEXT, udf5 TEXT, line_remark TEXT, expiry_date TEXT, prod_date TEXT, item_height REAL, item_width REAL, item_depth REAL, item_weight REAL, currency TEXT, unit_cost REAL, req_delivery_date TEXT, supplier_ref_no TEXT);
-- Cartons and serials expected on receipt ASNs (rec_num: the stock record the carton was received to, 0/NULL = not yet).
CREATE TABLE IF NOT EXISTS carton_asn(client TEXT, receipt_no TEXT, carton_no TEXT, pallet_no TEXT, item_no TEXT, qty REAL, uom TEXT, grade TEXT, batch_no TEXT, lot_no TEXT, rec_num INTEGER);
CREATE TABLE IF NOT EXISTS serial_asn(client TEXT, receipt_no TEXT, carton_no TEXT, serial_no TEXT, item_no TEXT);
-- Order (document) types per category (RECEIPT, ...).
CREATE TABLE IF NOT EXISTS order_type(order_category TEXT, order_type TEXT);
-- Pick-face locations of an item; pack-per-quantity packings of an item.
CREATE TABLE IF NOT EXISTS item_pickarea(client TEXT, item_no TEXT, warehouse TEXT, location TEXT, grade TEXT, max_qty REAL, pick_unit TEXT);
CREATE TABLE IF NOT EXISTS product_ppq(client TEXT, item_no TEXT, ppq_code TEXT, ppq_packing TEXT, ppq_qty REAL, outer_uom TEXT, inner_uom TEXT, lowest_uom TEXT, inner_count REAL, lowest_count REAL);
-- Report/label jobs, e-mail jobs, stored images (DELIVERY_POD signatures).
CREATE TABLE IF NOT EXISTS print_queue(row_id INTEGER PRIMARY KEY, qty INTEGER, report_name TEXT, param1 TEXT, param2 TEXT, param3 TEXT, param4 TEXT, param5 TEXT, param6 TEXT, param7 TEXT, param8 TEXT, param9 TEXT, printer TEXT, report_type TEXT, create_date TEXT);
CREATE TABLE IF NOT EXISTS email_queue(row_id INTEGER PRIMARY KEY, maker TEXT, sp_name TEXT, client TEXT, param1 TEXT, param2 TEXT, param3 TEXT, file_attachment TEXT, job_time TEXT, create_date TEXT);
CREATE TABLE IF NOT EXISTS db_image(table_name TEXT, record_id TEXT, image_data BLOB);
-- Stock lines keep their position and the receive attributes; serials their position, receipt and despatch history
-- (amh_status 'M' = in stock, 'D' = despatched, '' = not received).
ALTER TABLE stock ADD COLUMN warehouse TEXT;
ALTER TABLE stock ADD COLUMN location TEXT;
ALTER TABLE stock ADD COLUMN catch_weight REAL;
ALTER TABLE stock ADD COLUMN ppq_packing TEXT;
ALTER TABLE stock ADD COLUMN ppq_qty REAL;
ALTER TABLE stock ADD COLUMN item_height REAL;
ALTER TABLE stock ADD COLUMN item_width REAL;
ALTER TABLE stock ADD COLUMN item_depth REAL;
ALTER TABLE stock ADD COLUMN item_weight REAL;
ALTER TABLE stock ADD COLUMN udf1 TEXT;
ALTER TABLE stock ADD COLUMN udf2 TEXT;
ALTER TABLE stock ADD COLUMN udf3 TEXT;
ALTER TABLE stock ADD COLUMN udf4 TEXT;
ALTER TABLE stock ADD COLUMN udf5 TEXT;
ALTER TABLE serial ADD COLUMN warehouse TEXT;
ALTER TABLE serial ADD COLUMN location TEXT;
ALTER TABLE serial ADD COLUMN amh_status TEXT;
ALTER TABLE serial ADD COLUMN receipt_line_no INTEGER;
ALTER TABLE serial ADD COLUMN pallet_no_receipt TEXT;
ALTER TABLE serial ADD COLUMN carton_no_receipt TEXT;
ALTER TABLE serial ADD COLUMN pallet_no_despatch TEXT;
ALTER TABLE serial ADD COLUMN carton_no_despatch TEXT;
ALTER TABLE serial ADD COLUMN picked_date TEXT;
ALTER TABLE serial ADD COLUMN pick_wo_no TEXT;
ALTER TABLE serial ADD COLUMN warranty_no TEXT;
-- client settings (clsClientInfo), grades and data identifiers per client
ALTER TABLE client ADD COLUMN receipt_asn_excess_qty_percent REAL;
ALTER TABLE client ADD COLUMN di_enabled_flag TEXT;
ALTER TABLE client ADD COLUMN debug_enabled_flag TEXT;
ALTER TABLE client ADD COLUMN picking_attr_pages_ack TEXT;
ALTER TABLE client ADD COLUMN customisation_code TEXT;
ALTER TABLE client ADD COLUMN carton_method TEXT;
ALTER TABLE client ADD COLUMN default_trx_method TEXT;
ALTER TABLE client ADD COLUMN serial_checkdigit_flag TEXT;
ALTER TABLE client ADD COLUMN serial_checkdigit_type TEXT;
ALTER TABLE client ADD COLUMN product_checkdigit_flag TEXT;
ALTER TABLE client ADD COLUMN back_order_flag TEXT;
ALTER TABLE client ADD COLUMN reference_flag TEXT;
ALTER TABLE client ADD COLUMN pick_by_wo_allow_blank_location_flag TEXT;
ALTER TABLE client ADD COLUMN picking_allow_over_pick_flag TEXT;
ALTER TABLE client ADD COLUMN picking_create_so_num_flag TEXT;
ALTER TABLE client ADD COLUMN picking_display_picked_ok_msg_flag TEXT;
ALTER TABLE client ADD COLUMN picking_display_sku_qty_reached_msg_flag TEXT;
ALTER TABLE client ADD COLUMN picking_require_picked_pallet_no_flag TEXT;
ALTER TABLE client ADD COLUMN picking_pick_by_order_option TEXT;
ALTER TABLE client ADD COLUMN receipt_allow_blind_receipt_flag TEXT;
ALTER TABLE client ADD COLUMN receipt_allow_excess_receipt_flag TEXT;
ALTER TABLE client ADD COLUMN receipt_allow_unlisted_item_flag TEXT;
ALTER TABLE client ADD COLUMN receipt_auto_close_asn_flag TEXT;
ALTER TABLE client ADD COLUMN receipt_call_putaway_after_checkin_flag TEXT;
ALTER TABLE client ADD COLUMN receipt_pallet_allow_mix_item_flag TEXT;
ALTER TABLE client ADD COLUMN receipt_pallet_find_location_at_start_flag TEXT;
ALTER TABLE client ADD COLUMN receipt_use_last_uom_flag TEXT;
ALTER TABLE client ADD COLUMN returns_pallet_allow_mix_item_flag TEXT;
ALTER TABLE client ADD COLUMN stkcount_recount_confirmation_flag TEXT;
ALTER TABLE client ADD COLUMN stkcount_stocktake_flag TEXT;
CREATE TABLE IF NOT EXISTS client_grade (client TEXT, grade TEXT, description TEXT, bonded_flag TEXT);
CREATE TABLE IF NOT EXISTS client_data_identifier (client TEXT, seq INTEGER, di_type TEXT, data_identifier TEXT);
-- code lists of the item attributes by reference (ITEM_SIZE, COLOR, ITEM_CLASS, COUNTRY)
CREATE TABLE IF NOT EXISTS parameter (reference TEXT, param_code TEXT, param_desc TEXT);
