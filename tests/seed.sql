-- The test store counters' requisitions, laid anew before each run.
DELETE FROM store_requisition_item WHERE src_slno IN (SELECT src_slno FROM store_requisition WHERE store_counter LIKE 'TEST%');
DELETE FROM store_requisition WHERE store_counter LIKE 'TEST%';
INSERT INTO store_requisition (sr_no, store_counter, srd_date, ouc_desc, reqfrom, src_request, src_close, src_cancel) VALUES
    ('T-1', 'TEST1', '2026-03-01', 'Ward A', 'Outlet', 'Normal', 'Y', 'N'),
    ('T-2', 'TEST1', '2026-03-02', 'Ward B', 'Store', 'Urgent', 'N', 'Y'),
    ('T-3', 'TEST1', '2026-03-03', 'Ward C', 'Outlet', 'Normal', 'N', 'N'),
    ('T-2', 'TEST2', '2026-03-02', 'Other store', 'Outlet', 'Normal', 'N', 'N');
INSERT INTO store_requisition_item (src_slno, itc_desc, srn_qty, srn_supqty, srn_canqty, srn_pndqty, srd_depauth, srd_genauth)
    SELECT src_slno, 'PARACETAMOL 500MG', 10, 5, 1, 4, 'Y', 'N' FROM store_requisition WHERE store_counter = 'TEST1' AND sr_no = 'T-1'
    UNION ALL
    SELECT src_slno, 'SALINE', 7, 0, 0, 7, 'N', 'Y' FROM store_requisition WHERE store_counter = 'TEST1' AND sr_no = 'T-2';
