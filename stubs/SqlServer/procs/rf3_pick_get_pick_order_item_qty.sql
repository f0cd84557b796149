-- rf3_pick_get_pick_order_item_qty: the open (not yet picked) qty of one item on a pick order.
SELECT sum(qty - coalesce(qty_moved, 0)) AS qty_open, max(uom) AS uom FROM stock_movement
WHERE client = coalesce(@client, '') AND works_order = coalesce(@wo_no, '') AND item_no = coalesce(@item_no, '') AND status <> 'CLOSED'
HAVING count(*) > 0;
