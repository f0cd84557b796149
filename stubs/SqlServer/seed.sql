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
