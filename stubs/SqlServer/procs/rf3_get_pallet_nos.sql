-- rf3_get_pallet_nos: pallets starting with @pallet_pattern (blank @client: any client; blank @warehouse: any). @mode
-- PENDING_PUTAWAY: checked in, not yet put away; PENDING_DESPATCH: pack pallets holding picked lines; blank: pallets with stock
-- or with receipt lines waiting for their qty confirmation.
SELECT p.pallet_no, p.warehouse, p.location, p.pl_status AS status FROM pallet p
WHERE (coalesce(@client, '') = '' OR p.client = @client) AND (coalesce(@warehouse, '') = '' OR p.warehouse = @warehouse)
  AND p.pallet_no LIKE coalesce(@pallet_pattern, '') || '%'
  AND CASE upper(coalesce(@mode, ''))
        WHEN 'PENDING_PUTAWAY' THEN p.pl_status = 'CHECK IN'
        WHEN 'PENDING_DESPATCH' THEN EXISTS(SELECT 1 FROM despatch_detail d WHERE d.pallet_no = p.pallet_no)
        ELSE EXISTS(SELECT 1 FROM stock t WHERE t.pallet_no = p.pallet_no AND t.qty > 0)
          OR EXISTS(SELECT 1 FROM receipt_detail d WHERE d.pallet_no = p.pallet_no AND d.status = 'WAITING') END
ORDER BY p.pallet_no;
