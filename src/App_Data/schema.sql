-- The store requisitions and their item lines, as the requisition search reads them.
CREATE TABLE IF NOT EXISTS store_requisition (
    src_slno serial PRIMARY KEY,
    sr_no varchar(20) NOT NULL,
    store_counter varchar(20) NOT NULL,
    srd_date date NOT NULL,
    ouc_desc varchar(100) NOT NULL,
    reqfrom varchar(20) NOT NULL,
    src_request varchar(50) NOT NULL,
    src_close char(1) NOT NULL DEFAULT 'N',
    src_cancel char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE IF NOT EXISTS store_requisition_item (
    srn_slno serial PRIMARY KEY,
    src_slno integer NOT NULL REFERENCES store_requisition,
    itc_desc varchar(100) NOT NULL,
    srn_qty numeric(12, 2) NOT NULL,
    srn_supqty numeric(12, 2) NOT NULL DEFAULT 0,
    srn_canqty numeric(12, 2) NOT NULL DEFAULT 0,
    srn_pndqty numeric(12, 2) NOT NULL DEFAULT 0,
    srd_depauth char(1) NOT NULL DEFAULT 'N',
    srd_genauth char(1) NOT NULL DEFAULT 'N'
);
