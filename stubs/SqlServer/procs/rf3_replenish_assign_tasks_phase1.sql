-- rf3_replenish_assign_tasks_phase1: assigns the client's unassigned open replenishment tasks to the operator under works order
-- @wo_no and lists the operator's tasks. RETURN 0.
UPDATE stock_movement SET assigned_to = @operator, works_order = coalesce(nullif(@wo_no, ''), works_order)
WHERE client = coalesce(@client, '') AND movement_type = 'REPLENISH' AND status <> 'CLOSED' AND coalesce(assigned_to, '') = '' AND coalesce(@operator, '') <> '';
INSERT OR REPLACE INTO _out VALUES('RETURN', 0);
INSERT OR REPLACE INTO _out VALUES('@sqlstatus', '0');
INSERT OR REPLACE INTO _out VALUES('@sqlmsg', '');
SELECT m.row_id, coalesce(m.rec_num, 0) AS rec_num, coalesce(m.works_order, '') AS works_order, coalesce(w.ref_no, '') AS reference_no, coalesce(m.sales_order, '') AS sales_order,
  m.client, coalesce(w.customer, '') AS customer, m.item_no, coalesce(p.item_description, '') AS item_description, m.so_line_no AS line_no, m.task_no, m.activity, 0 AS priority,
  m.movement_type, coalesce(m.pallet_from, '') || ' ' AS pallet_from, m.warehouse_from, coalesce(lf.zone, '') AS area_from, coalesce(lf.zone_type, '') AS zone_type_from, m.location_from,
  coalesce(m.pallet_to, '') || ' ' AS pallet_to, m.warehouse_to, coalesce(lt.zone, '') AS area_to, coalesce(lt.zone_type, '') AS zone_type_to, m.location_to, 'N' AS loose_pack,
  m.uom, m.qty, coalesce(m.qty_moved, 0) AS qty_moved, m.status, '' AS reason_code, coalesce(m.remark, '') AS remark, m.grade, m.lot_no, m.custom_lot_no AS custom_lot, '' AS custom_permit_no,
  m.batch_no, t.expiry_date, t.mfg_date AS prod_date, coalesce(t.item_class, '') AS item_class, coalesce(t.item_color, '') AS item_color, coalesce(t.item_size, '') AS item_size,
  coalesce(t.country_origin, '') AS origin_country, '' AS custom_type, '' AS ppq_packing, 0 AS ppq_qty, '' AS udf1, '' AS udf2, '' AS udf3, '' AS udf4, '' AS udf5, '' AS user_defined,
  m.create_date, m.maker, 0 AS catch_weight, coalesce(nullif(p.serial_no_flag, ''), 'N') AS serial_no_flag, coalesce(m.assigned_to, '') AS assigned_to
FROM stock_movement m LEFT JOIN works_order w ON w.wo_no = m.works_order LEFT JOIN product p ON p.client = m.client AND p.item_no = m.item_no
LEFT JOIN location lf ON lf.warehouse = m.warehouse_from AND lf.location = m.location_from LEFT JOIN location lt ON lt.warehouse = m.warehouse_to AND lt.location = m.location_to
LEFT JOIN stock t ON t.rec_num = m.rec_num
WHERE m.client = coalesce(@client, '') AND m.movement_type = 'REPLENISH' AND m.status <> 'CLOSED' AND m.assigned_to = coalesce(@operator, '') ORDER BY m.row_id;
