-- Stand-in for the site's SQL Server WMS database: the seed for the README's start (SQLite).
-- Tests and tries may bring their own seed (SqlServer.exe --seed <file>).

-- The licence check is required: the device registry (licence server) refuses every device.
INSERT INTO site_info (company, licence_check_required, putaway_allow_location_change, receiving_allow_multiple_pallets) VALUES ('Stand-in Logistics', 'Y', 'Y', 'Y');

INSERT INTO warehouse (warehouse, warehouse_name, checkdigit_flag, autozone_flag, promptpalletmerge_flag) VALUES ('WH1', 'Main Warehouse', 'N', 'N', 'N');
INSERT INTO location (warehouse, location, zone, aisle, bay, level, slot, checkdigit, zone_type, storage, pick_hold, status, bonded, allocated, phy_height, phy_width, phy_depth, phy_volume, height, width, depth, volume, weight, multi_sku, pallet_unit, sku_pallet_unit) VALUES ('WH1', 'RCV01', 'RCV', 'R', '01', '1', '1', '11', 'RECEIVING', 'FLOOR', 'N', 'AVAIL', 'N', 'N', 2000, 5000, 5000, 50000, 2000, 5000, 5000, 50000, 10000, 'Y', 20, '20');
INSERT INTO location (warehouse, location, zone, aisle, bay, level, slot, checkdigit, zone_type, storage, pick_hold, status, bonded, allocated, phy_height, phy_width, phy_depth, phy_volume, height, width, depth, volume, weight, multi_sku, pallet_unit, sku_pallet_unit) VALUES ('WH1', 'A-01-01-1', 'A', 'A', '01', '01', '1', '21', 'STORAGE', 'RACKS', 'N', 'AVAIL', 'N', 'N', 1800, 1200, 1000, 2160, 1800, 1200, 1000, 2160, 1000, 'N', 1, '1');
INSERT INTO location (warehouse, location, zone, aisle, bay, level, slot, checkdigit, zone_type, storage, pick_hold, status, bonded, allocated, phy_height, phy_width, phy_depth, phy_volume, height, width, depth, volume, weight, multi_sku, pallet_unit, sku_pallet_unit) VALUES ('WH1', 'A-01-02-1', 'A', 'A', '01', '02', '1', '22', 'STORAGE', 'RACKS', 'N', 'AVAIL', 'N', 'N', 1800, 1200, 1000, 2160, 1800, 1200, 1000, 2160, 1000, 'N', 1, '1');
INSERT INTO location (warehouse, location, zone, aisle, bay, level, slot, checkdigit, zone_type, storage, pick_hold, status, bonded, allocated, phy_height, phy_width, phy_depth, phy_volume, height, width, depth, volume, weight, multi_sku, pallet_unit, sku_pallet_unit) VALUES ('WH1', 'A-02-01-1', 'A', 'A', '02', '01', '1', '23', 'STORAGE', 'RACKS', 'N', 'AVAIL', 'N', 'N', 1800, 1200, 1000, 2160, 1800, 1200, 1000, 2160, 1000, 'Y', 2, '2');
INSERT INTO location (warehouse, location, zone, aisle, bay, level, slot, checkdigit, zone_type, storage, pick_hold, status, bonded, allocated, phy_height, phy_width, phy_depth, phy_volume, height, width, depth, volume, weight, multi_sku, pallet_unit, sku_pallet_unit) VALUES ('WH1', 'PP01', 'PP', 'P', '01', '1', '1', '31', 'PICK_PACK', 'FLOOR', 'N', 'AVAIL', 'N', 'N', 2000, 5000, 5000, 50000, 2000, 5000, 5000, 50000, 10000, 'Y', 20, '20');
INSERT INTO location (warehouse, location, zone, aisle, bay, level, slot, checkdigit, zone_type, storage, pick_hold, status, bonded, allocated, phy_height, phy_width, phy_depth, phy_volume, height, width, depth, volume, weight, multi_sku, pallet_unit, sku_pallet_unit) VALUES ('WH1', 'MOB01', 'MOB', 'M', '01', '1', '1', '41', 'MOBILE', 'FLOOR', 'N', 'AVAIL', 'N', 'N', 2000, 5000, 5000, 50000, 2000, 5000, 5000, 50000, 10000, 'Y', 20, '20');
INSERT INTO location (warehouse, location, zone, aisle, bay, level, slot, checkdigit, zone_type, storage, pick_hold, status, bonded, allocated, phy_height, phy_width, phy_depth, phy_volume, height, width, depth, volume, weight, multi_sku, pallet_unit, sku_pallet_unit) VALUES ('WH1', 'DSP01', 'DSP', 'D', '01', '1', '1', '51', 'DESPATCH', 'FLOOR', 'N', 'AVAIL', 'N', 'N', 2000, 5000, 5000, 50000, 2000, 5000, 5000, 50000, 10000, 'Y', 20, '20');

INSERT INTO grade (grade, description, bonded_flag) VALUES ('A', 'Good stock', 'N');
INSERT INTO grade (grade, description, bonded_flag) VALUES ('B', 'Damaged', 'N');
INSERT INTO grade (grade, description, bonded_flag) VALUES ('Q', 'Quarantine', 'N');
INSERT INTO grade (grade, description, bonded_flag) VALUES ('BD', 'Bonded', 'Y');

INSERT INTO uom (uom, description, no_of_decimals) VALUES ('EA', 'Each', 0);
INSERT INTO uom (uom, description, no_of_decimals) VALUES ('CTN', 'Carton', 0);
INSERT INTO uom (uom, description, no_of_decimals) VALUES ('PLT', 'Pallet', 0);
INSERT INTO uom (uom, description, no_of_decimals) VALUES ('KG', 'Kilogram', 3);

INSERT INTO field_label (language, org_name, ud_name) VALUES ('ENGLISH', 'Client', 'Client');
INSERT INTO field_label (language, org_name, ud_name) VALUES ('ENGLISH', 'Pallet No', 'Pallet No');

INSERT INTO client (client, client_name, status) VALUES ('TOSHI-NEU', 'Toshi Neu GmbH', 'ACTIVE');
INSERT INTO client (client, client_name, status) VALUES ('ACME', 'Acme Trading Ltd', 'ACTIVE');

INSERT INTO product (client, item_no, item_description, product_class, product_group, category, status, bonded_flag, batch_no_flag, lot_no_flag, expiry_date_flag, mfg_date_flag, item_size_flag, item_color_flag, item_class_flag, weight_required_flag, dimensions_flag, serial_no_flag, serial_length, num_serial, supplier_flag, owner_flag, country_origin_flag, nonstandard_pack_flag, others_flag, catch_weight_flag, remarks, remark2, lowest_uom, default_grade, default_country_origin, image_filename) VALUES ('TOSHI-NEU', 'TN-100', 'Widget 100', 'GEN', 'WIDGETS', 'STD', 'ACTIVE', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', '0', '1', 'N', 'N', 'N', 'N', 'N', 'N', '', '', 'EA', 'A', '', '');
INSERT INTO product (client, item_no, item_description, product_class, product_group, category, status, bonded_flag, batch_no_flag, lot_no_flag, expiry_date_flag, mfg_date_flag, item_size_flag, item_color_flag, item_class_flag, weight_required_flag, dimensions_flag, serial_no_flag, serial_length, num_serial, supplier_flag, owner_flag, country_origin_flag, nonstandard_pack_flag, others_flag, catch_weight_flag, remarks, remark2, lowest_uom, default_grade, default_country_origin, image_filename) VALUES ('TOSHI-NEU', 'TN-200', 'Scanner 200', 'ELEC', 'SCANNERS', 'STD', 'ACTIVE', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'Y', '5', '1', 'N', 'N', 'N', 'N', 'N', 'N', '', '', 'EA', 'A', '', '');
INSERT INTO product (client, item_no, item_description, product_class, product_group, category, status, bonded_flag, batch_no_flag, lot_no_flag, expiry_date_flag, mfg_date_flag, item_size_flag, item_color_flag, item_class_flag, weight_required_flag, dimensions_flag, serial_no_flag, serial_length, num_serial, supplier_flag, owner_flag, country_origin_flag, nonstandard_pack_flag, others_flag, catch_weight_flag, remarks, remark2, lowest_uom, default_grade, default_country_origin, image_filename) VALUES ('ACME', 'AC-100', 'Bolts M8', 'HW', 'FASTENERS', 'STD', 'ACTIVE', 'N', 'Y', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', '0', '1', 'N', 'N', 'N', 'N', 'N', 'N', '', '', 'EA', 'A', '', '');

INSERT INTO product_uom (client, item_no, uom, uom_sequence, child_uom, child_uom_qty, luom_equivalent, item_height, item_width, item_depth, item_weight, item_volume) VALUES ('TOSHI-NEU', 'TN-100', 'EA', 1, '', 0, 1, 10, 10, 10, 0.5, 1000);
INSERT INTO product_uom (client, item_no, uom, uom_sequence, child_uom, child_uom_qty, luom_equivalent, item_height, item_width, item_depth, item_weight, item_volume) VALUES ('TOSHI-NEU', 'TN-100', 'CTN', 2, 'EA', 12, 12, 30, 40, 30, 6, 36000);
INSERT INTO product_uom (client, item_no, uom, uom_sequence, child_uom, child_uom_qty, luom_equivalent, item_height, item_width, item_depth, item_weight, item_volume) VALUES ('TOSHI-NEU', 'TN-200', 'EA', 1, '', 0, 1, 20, 10, 5, 0.8, 1000);
INSERT INTO product_uom (client, item_no, uom, uom_sequence, child_uom, child_uom_qty, luom_equivalent, item_height, item_width, item_depth, item_weight, item_volume) VALUES ('TOSHI-NEU', 'TN-200', 'CTN', 2, 'EA', 4, 4, 25, 25, 25, 3.2, 15625);
INSERT INTO product_uom (client, item_no, uom, uom_sequence, child_uom, child_uom_qty, luom_equivalent, item_height, item_width, item_depth, item_weight, item_volume) VALUES ('ACME', 'AC-100', 'EA', 1, '', 0, 1, 1, 1, 5, 0.02, 5);
INSERT INTO product_uom (client, item_no, uom, uom_sequence, child_uom, child_uom_qty, luom_equivalent, item_height, item_width, item_depth, item_weight, item_volume) VALUES ('ACME', 'AC-100', 'CTN', 2, 'EA', 50, 50, 20, 20, 10, 1, 4000);

INSERT INTO product_barcode (client, item_no, barcode_no, uom, luom_qty, item_size, item_color, item_class, country_origin) VALUES ('TOSHI-NEU', 'TN-100', '4900000001001', 'EA', 1, '', '', '', '');
INSERT INTO product_barcode (client, item_no, barcode_no, uom, luom_qty, item_size, item_color, item_class, country_origin) VALUES ('TOSHI-NEU', 'TN-100', '4900000001002', 'CTN', 12, '', '', '', '');
INSERT INTO product_barcode (client, item_no, barcode_no, uom, luom_qty, item_size, item_color, item_class, country_origin) VALUES ('TOSHI-NEU', 'TN-200', '4900000002001', 'EA', 1, '', '', '', '');
INSERT INTO product_barcode (client, item_no, barcode_no, uom, luom_qty, item_size, item_color, item_class, country_origin) VALUES ('ACME', 'AC-100', '5000000001001', 'EA', 1, '', '', '', '');

INSERT INTO pallet (pallet_no, client, warehouse, location, pl_status, assigned_putaway_location, receipt_no, pallet_height, pallet_width, pallet_depth, pallet_weight) VALUES ('P0000001', 'TOSHI-NEU', 'WH1', 'A-01-01-1', 'CHECK IN', '', 'R0000001', 150, 120, 100, 25);
INSERT INTO pallet (pallet_no, client, warehouse, location, pl_status, assigned_putaway_location, receipt_no, pallet_height, pallet_width, pallet_depth, pallet_weight) VALUES ('P0000002', 'TOSHI-NEU', 'WH1', 'RCV01', 'CHECK IN', 'A-01-02-1', 'R0000001', 100, 120, 100, 25);
INSERT INTO pallet (pallet_no, client, warehouse, location, pl_status, assigned_putaway_location, receipt_no, pallet_height, pallet_width, pallet_depth, pallet_weight) VALUES ('P0000003', 'ACME', 'WH1', 'A-02-01-1', 'CHECK IN', '', 'R0000002', 80, 120, 100, 25);

INSERT INTO stock (rec_num, client, item_no, pallet_no, carton_no, uom, qty, qty_booked, qty_rcvd, grade, batch_no, lot_no, custom_lot_no, item_size, item_color, item_class, expiry_date, mfg_date, country_origin, supplier, owner, receipt_no) VALUES (1, 'TOSHI-NEU', 'TN-100', 'P0000001', 'C0000001', 'EA', 12, 0, 12, 'A', '', '', '', '', '', '', '', '', '', '', '', 'R0000001');
INSERT INTO stock (rec_num, client, item_no, pallet_no, carton_no, uom, qty, qty_booked, qty_rcvd, grade, batch_no, lot_no, custom_lot_no, item_size, item_color, item_class, expiry_date, mfg_date, country_origin, supplier, owner, receipt_no) VALUES (2, 'TOSHI-NEU', 'TN-100', 'P0000001', 'C0000002', 'EA', 12, 0, 12, 'A', '', '', '', '', '', '', '', '', '', '', '', 'R0000001');
INSERT INTO stock (rec_num, client, item_no, pallet_no, carton_no, uom, qty, qty_booked, qty_rcvd, grade, batch_no, lot_no, custom_lot_no, item_size, item_color, item_class, expiry_date, mfg_date, country_origin, supplier, owner, receipt_no) VALUES (3, 'TOSHI-NEU', 'TN-200', 'P0000002', 'C0000003', 'EA', 2, 0, 2, 'A', '', '', '', '', '', '', '', '', '', '', '', 'R0000001');
INSERT INTO stock (rec_num, client, item_no, pallet_no, carton_no, uom, qty, qty_booked, qty_rcvd, grade, batch_no, lot_no, custom_lot_no, item_size, item_color, item_class, expiry_date, mfg_date, country_origin, supplier, owner, receipt_no) VALUES (4, 'ACME', 'AC-100', 'P0000003', '', 'EA', 100, 0, 100, 'A', 'B2401', '', '', '', '', '', '', '', '', '', '', 'R0000002');

INSERT INTO carton (carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no) VALUES ('C0000001', 'TOSHI-NEU', 'P0000001', 'TN-100', 1, 'EA', 12, '');
INSERT INTO carton (carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no) VALUES ('C0000002', 'TOSHI-NEU', 'P0000001', 'TN-100', 2, 'EA', 12, '');
INSERT INTO carton (carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no) VALUES ('C0000003', 'TOSHI-NEU', 'P0000002', 'TN-200', 3, 'EA', 2, '');

INSERT INTO serial (client, serial_no, item_no, rec_num, pallet_no, carton_no, status, receipt_no, receipt_date) VALUES ('TOSHI-NEU', 'SN001', 'TN-200', 3, 'P0000002', 'C0000003', 'IN STOCK', 'R0000001', '2024-03-01 10:00:00');
INSERT INTO serial (client, serial_no, item_no, rec_num, pallet_no, carton_no, status, receipt_no, receipt_date) VALUES ('TOSHI-NEU', 'SN002', 'TN-200', 3, 'P0000002', 'C0000003', 'IN STOCK', 'R0000001', '2024-03-01 10:00:00');

-- Operators. password = what the client sends as @password: Cipher_Code(userid, password_plain)
-- (src/modFunctions.vb: SHA-256 of 'USERID:PASSWORD' as upper-case hex). The login form upper-cases both.
INSERT INTO users (userid, username, password, password_plain, user_group, access_lvl, user_type, warehouse, language, date_format, status, logged_in, last_login, last_logout, version_no) VALUES ('RFUSER1', 'RF Operator', 'DE30867B7EE937F82E183F8E3DB53FA0FF82ECFB53776D27E8C76B9B72CCAC47', 'RF1', 'RF', 10, 'RF', 'WH1', 'ENGLISH', 'yyyy-MM-dd', 'ACTIVE', 'N', '', '', '');
INSERT INTO users (userid, username, password, password_plain, user_group, access_lvl, user_type, warehouse, language, date_format, status, logged_in, last_login, last_logout, version_no) VALUES ('SUPER1', 'Supervisor', 'A0A8AA6B813168DFCA720186C2370E55BFF152C28EDFF126A12855A38085F80F', 'SUPER1', 'SUPERVISOR', 40, 'FULL', 'WH1', 'ENGLISH', 'dd.MM.yyyy', 'ACTIVE', 'N', '', '', '');
INSERT INTO users (userid, username, password, password_plain, user_group, access_lvl, user_type, warehouse, language, date_format, status, logged_in, last_login, last_logout, version_no) VALUES ('TESTUSER1', 'Test User', 'F856FF2D3814EEB159D934E6B3768AFE6FBCEEB89060888F903F094D25626BFB', 'TEST1', 'SUPERVISOR', 40, 'FULL', 'WH1', 'ENGLISH', 'yyyy-MM-dd', 'ACTIVE', 'N', '', '', '');

-- Task codes (modGlobalEnums.TaskType): A adjustment, S checkin/putaway, P picking, D despatch,
-- U transfer, T relocation, Q QA on hold, E QA release, L relabel, R replenishment, I stock take.
INSERT INTO user_task (userid, task_id) VALUES ('RFUSER1', 'S');
INSERT INTO user_task (userid, task_id) VALUES ('RFUSER1', 'P');
INSERT INTO user_task (userid, task_id) VALUES ('RFUSER1', 'D');
INSERT INTO user_task (userid, task_id) VALUES ('RFUSER1', 'T');
INSERT INTO user_task (userid, task_id) VALUES ('RFUSER1', 'R');
INSERT INTO user_task (userid, task_id) VALUES ('RFUSER1', 'I');
INSERT INTO user_task (userid, task_id) SELECT u.userid, t.task_id FROM users u, (SELECT 'A' AS task_id UNION ALL SELECT 'S' UNION ALL SELECT 'P' UNION ALL SELECT 'D' UNION ALL SELECT 'U' UNION ALL SELECT 'T' UNION ALL SELECT 'Q' UNION ALL SELECT 'E' UNION ALL SELECT 'L' UNION ALL SELECT 'R' UNION ALL SELECT 'I') t WHERE u.userid IN ('SUPER1', 'TESTUSER1');

INSERT INTO user_warehouse (userid, warehouse) SELECT userid, 'WH1' FROM users;
INSERT INTO user_client (userid, client, task_id) SELECT userid, 'TOSHI-NEU', '' FROM users;
INSERT INTO user_client (userid, client, task_id) SELECT userid, 'ACME', '' FROM users;

INSERT INTO user_station (userid, station_type, warehouse, station) SELECT userid, 'C', 'WH1', 'RCV1' FROM users;
INSERT INTO user_station (userid, station_type, warehouse, station) SELECT userid, 'D', 'WH1', 'DSP1' FROM users;
INSERT INTO user_station (userid, station_type, warehouse, station) VALUES ('SUPER1', 'C', 'WH1', 'RCV2');

-- Receiving (helper procsA): receipts (R0000001 open with checked-in pallets, R0000002 closed, R0000003 an ASN receipt with
-- an ASN carton and serials, R0000004 a pre-entered pallet P0000004 waiting for qty confirmation), a purchase order,
-- receipt order types, pick faces, PPQ packings and the number series the generators count on.
INSERT INTO receipt_master(client, receipt_no, receipt_ref_no, client_po_no, receipt_type, loc_assign_flag, receipt_date, asn_flag, status, warehouse, receipt_station, remarks, supplier, customer, client_so_no, carrier, trucker, vehicle, container, maker, last_update) VALUES ('TOSHI-NEU', 'R0000001', 'DOC-0001', 'PO1001', 'NORMAL', 'N', '2024-03-01 09:00:00', 'N', 'DATA ENTRY', 'WH1', 'RCV01', '', 'SUPPLIER1', '', '', '', '', '', '', 'SUPER1', '2024-03-01 09:00:00');
INSERT INTO receipt_master(client, receipt_no, receipt_ref_no, client_po_no, receipt_type, loc_assign_flag, receipt_date, asn_flag, status, warehouse, receipt_station, remarks, supplier, customer, client_so_no, carrier, trucker, vehicle, container, maker, last_update) VALUES ('ACME', 'R0000002', 'DOC-0002', '', 'NORMAL', 'N', '2024-03-02 09:00:00', 'N', 'CLOSED', 'WH1', 'RCV01', '', 'SUPPLIER2', '', '', '', '', '', '', 'SUPER1', '2024-03-02 09:00:00');
INSERT INTO receipt_master(client, receipt_no, receipt_ref_no, client_po_no, receipt_type, loc_assign_flag, receipt_date, asn_flag, status, warehouse, receipt_station, remarks, supplier, customer, client_so_no, carrier, trucker, vehicle, container, maker, last_update) VALUES ('TOSHI-NEU', 'R0000003', 'ASN-0003', 'PO1001', 'NORMAL', 'N', '2024-03-05 09:00:00', 'Y', 'DATA ENTRY', 'WH1', 'RCV01', '', 'SUPPLIER1', '', '', '', '', '', '', 'SUPER1', '2024-03-05 09:00:00');
INSERT INTO receipt_master(client, receipt_no, receipt_ref_no, client_po_no, receipt_type, loc_assign_flag, receipt_date, asn_flag, status, warehouse, receipt_station, remarks, supplier, customer, client_so_no, carrier, trucker, vehicle, container, maker, last_update) VALUES ('TOSHI-NEU', 'R0000004', 'DOC-0004', '', 'NORMAL', 'N', '2024-03-06 09:00:00', 'N', 'DATA ENTRY', 'WH1', 'RCV01', '', 'SUPPLIER1', '', '', '', '', '', '', 'SUPER1', '2024-03-06 09:00:00');
INSERT INTO receipt_detail(client, receipt_no, line_no, status, pallet_no, carton_no, rec_num, item_no, item_description, uom, qty, qty_confirmed, grade, lot_no, batch_no, custom_lot_no, item_size, item_color, item_class, expiry_date, mfg_date, catch_weight, item_height, item_width, item_depth, item_weight, ppq_packing, ppq_qty, country_origin, supplier, owner, udf1, udf2, udf3, udf4, udf5, line_remark, po_no, po_line_no, asn_line_no, maker) VALUES ('TOSHI-NEU', 'R0000001', 1, 'RECEIVED', 'P0000001', 'C0000001', 1, 'TN-100', 'Widget 100', 'EA', 12, 12, 'A', '', '', '', '', '', '', '', '', 0, 0, 0, 0, 0, '', 0, '', 'SUPPLIER1', '', '', '', '', '', '', '', 'PO1001', 1, 0, 'SUPER1');
INSERT INTO receipt_detail(client, receipt_no, line_no, status, pallet_no, carton_no, rec_num, item_no, item_description, uom, qty, qty_confirmed, grade, lot_no, batch_no, custom_lot_no, item_size, item_color, item_class, expiry_date, mfg_date, catch_weight, item_height, item_width, item_depth, item_weight, ppq_packing, ppq_qty, country_origin, supplier, owner, udf1, udf2, udf3, udf4, udf5, line_remark, po_no, po_line_no, asn_line_no, maker) VALUES ('TOSHI-NEU', 'R0000004', 1, 'WAITING', 'P0000004', '', 0, 'TN-100', 'Widget 100', 'EA', 24, 0, 'A', '', '', '', '', '', '', '', '', 0, 0, 0, 0, 0, '', 0, '', 'SUPPLIER1', '', '', '', '', '', '', '', '', 0, 0, 'SUPER1');
INSERT INTO receipt_detail(client, receipt_no, line_no, status, pallet_no, carton_no, rec_num, item_no, item_description, uom, qty, qty_confirmed, grade, lot_no, batch_no, custom_lot_no, item_size, item_color, item_class, expiry_date, mfg_date, catch_weight, item_height, item_width, item_depth, item_weight, ppq_packing, ppq_qty, country_origin, supplier, owner, udf1, udf2, udf3, udf4, udf5, line_remark, po_no, po_line_no, asn_line_no, maker) VALUES ('TOSHI-NEU', 'R0000004', 2, 'WAITING', 'P0000004', '', 0, 'TN-200', 'Scanner 200', 'EA', 4, 0, 'A', '', '', '', '', '', '', '', '', 0, 0, 0, 0, 0, '', 0, '', 'SUPPLIER1', '', '', '', '', '', '', '', '', 0, 0, 'SUPER1');
INSERT INTO pallet (pallet_no, client, warehouse, location, pl_status, assigned_putaway_location, receipt_no, pallet_height, pallet_width, pallet_depth, pallet_weight) VALUES ('P0000004', 'TOSHI-NEU', 'WH1', 'RCV01', 'DATA ENTRY', '', 'R0000004', 0, 120, 100, 25);
INSERT INTO receipt_asn(client, receipt_no, line_no, item_no, item_description, qty_requested, qty_received, uom, grade, lot_no, batch_no, item_size, item_color, item_class, supplier, owner, country_origin, ppq_packing, ppq_qty, remark, udf1, udf2, udf3, udf4, udf5, expiry_date, prod_date, last_update) VALUES ('TOSHI-NEU', 'R0000003', 1, 'TN-100', 'Widget 100', 24, 0, 'EA', 'A', '', '', '', '', '', 'SUPPLIER1', '', '', '', 0, '', '', '', '', '', '', '', '', '2024-03-05 09:00:00');
INSERT INTO receipt_asn(client, receipt_no, line_no, item_no, item_description, qty_requested, qty_received, uom, grade, lot_no, batch_no, item_size, item_color, item_class, supplier, owner, country_origin, ppq_packing, ppq_qty, remark, udf1, udf2, udf3, udf4, udf5, expiry_date, prod_date, last_update) VALUES ('TOSHI-NEU', 'R0000003', 2, 'TN-200', 'Scanner 200', 4, 0, 'EA', 'A', '', '', '', '', '', 'SUPPLIER1', '', '', '', 0, '', '', '', '', '', '', '', '', '2024-03-05 09:00:00');
INSERT INTO carton_asn(client, receipt_no, carton_no, pallet_no, item_no, qty, uom, grade, batch_no, lot_no, rec_num) VALUES ('TOSHI-NEU', 'R0000003', 'C0000010', '', 'TN-100', 12, 'EA', 'A', '', '', 0);
INSERT INTO carton_asn(client, receipt_no, carton_no, pallet_no, item_no, qty, uom, grade, batch_no, lot_no, rec_num) VALUES ('TOSHI-NEU', 'R0000003', 'C0000011', '', 'TN-200', 4, 'EA', 'A', '', '', 0);
INSERT INTO serial_asn(client, receipt_no, carton_no, serial_no, item_no) VALUES ('TOSHI-NEU', 'R0000003', 'C0000011', 'SN101', 'TN-200');
INSERT INTO serial_asn(client, receipt_no, carton_no, serial_no, item_no) VALUES ('TOSHI-NEU', 'R0000003', 'C0000011', 'SN102', 'TN-200');
INSERT INTO serial_asn(client, receipt_no, carton_no, serial_no, item_no) VALUES ('TOSHI-NEU', 'R0000003', 'C0000011', 'SN103', 'TN-200');
INSERT INTO serial_asn(client, receipt_no, carton_no, serial_no, item_no) VALUES ('TOSHI-NEU', 'R0000003', 'C0000011', 'SN104', 'TN-200');
INSERT INTO po_header(client, po_no, po_status, po_type, po_ref_no, po_remarks, supplier, req_delivery, create_date) VALUES ('TOSHI-NEU', 'PO1001', 'OPEN', 'NORMAL', 'SUP-REF-1', '', 'SUPPLIER1', '2024-03-10 00:00:00', '2024-02-20 00:00:00');
INSERT INTO po_detail(client, po_no, line_no, pd_status, item_no, item_description, qty, qty_rcvd, uom, grade, lot_no, batch_no, item_size, item_color, item_class, supplier, owner, country_origin, ppq_packing, ppq_qty, udf1, udf2, udf3, udf4, udf5, line_remark, expiry_date, prod_date, item_height, item_width, item_depth, item_weight, currency, unit_cost, req_delivery_date, supplier_ref_no) VALUES ('TOSHI-NEU', 'PO1001', 1, 'OPEN', 'TN-100', 'Widget 100', 48, 12, 'EA', 'A', '', '', '', '', '', 'SUPPLIER1', '', '', '', 0, '', '', '', '', '', '', '', '', 0, 0, 0, 0, 'EUR', 2.5, '2024-03-10 00:00:00', 'SUP-REF-1');
INSERT INTO order_type(order_category, order_type) VALUES ('RECEIPT', 'NORMAL');
INSERT INTO order_type(order_category, order_type) VALUES ('RECEIPT', 'RETURNS');
INSERT INTO order_type(order_category, order_type) VALUES ('RECEIPT', 'XDOCK-B');
INSERT INTO order_type(order_category, order_type) VALUES ('RECEIPT', 'XDOCK-D');
INSERT INTO item_pickarea(client, item_no, warehouse, location, grade, max_qty, pick_unit) VALUES ('TOSHI-NEU', 'TN-100', 'WH1', 'A-01-02-1', 'A', 240, 'EA');
INSERT INTO product_ppq(client, item_no, ppq_code, ppq_packing, ppq_qty, outer_uom, inner_uom, lowest_uom, inner_count, lowest_count) VALUES ('TOSHI-NEU', 'TN-100', 'PPQ12', '1x12', 12, 'CTN', 'EA', 'EA', 12, 12);
INSERT INTO number_series(series, prefix, next_no) VALUES ('PALLET', 'P', 1001);
INSERT INTO number_series(series, prefix, next_no) VALUES ('CARTON', 'C', 1001);
INSERT INTO number_series(series, prefix, next_no) VALUES ('OUTER_CARTON', 'OC', 1001);
INSERT INTO number_series(series, prefix, next_no) VALUES ('RETURN_CARTON', 'RC', 1001);
INSERT INTO number_series(series, prefix, next_no) VALUES ('RECEIPT', 'R', 1001);
INSERT INTO number_series(series, prefix, next_no) VALUES ('REC_NUM', '', 1001);
INSERT INTO number_series(series, prefix, next_no) VALUES ('WORKS_ORDER', 'WO', 1001);
UPDATE serial SET amh_status = 'M', warehouse = 'WH1', location = 'RCV01', pallet_no_receipt = pallet_no, carton_no_receipt = carton_no, receipt_line_no = 1 WHERE amh_status IS NULL;
UPDATE stock SET warehouse = (SELECT warehouse FROM pallet WHERE pallet.pallet_no = stock.pallet_no), location = (SELECT location FROM pallet WHERE pallet.pallet_no = stock.pallet_no) WHERE warehouse IS NULL;
