-- Pharmacy store schema: hospitals, stores and their parameters, users and menu rights, items,
-- batch stock per store, store-to-store issues, store requisitions and the monthly process.

CREATE TABLE hospital (
    mh_code varchar(10) PRIMARY KEY,
    mh_name varchar(100) NOT NULL,
    mh_centralstore char(1) NOT NULL DEFAULT 'N',     -- Y: issues to the stores of other hospitals
    hon_inventorydecimal int NOT NULL DEFAULT 2,      -- decimals of rates and amounts
    hon_decimal int NOT NULL DEFAULT 2                -- decimals of quantities
);

CREATE TABLE ps_store (
    st_code varchar(10) PRIMARY KEY,
    mh_code varchar(10) NOT NULL REFERENCES hospital,
    psc_desc varchar(100) NOT NULL,
    psc_excessqty char(1) NOT NULL DEFAULT 'N',       -- Y: may issue more than requested
    psc_streqfull char(1) NOT NULL DEFAULT 'N',       -- Y: a requisition is issued in full
    psc_siamt char(1) NOT NULL DEFAULT 'M',           -- P: amounts at purchase rate, M: at MRP
    psc_batchselection char(1) NOT NULL DEFAULT 'N',  -- Y: the user picks the batches of a requisition item
    psc_directiss_ackmnt char(1) NOT NULL DEFAULT 'N',-- Y: the receiving store acknowledges a direct issue
    psn_grnqtydecimal int NOT NULL DEFAULT 0,
    psc_issuebyloginuser char(1) NOT NULL DEFAULT 'N' -- Y: Issued By is the signed-in user
);

CREATE TABLE app_user (
    user_code varchar(10) PRIMARY KEY,
    user_name varchar(100) NOT NULL,
    mh_code varchar(10) NOT NULL REFERENCES hospital
);

CREATE TABLE user_menu (
    mh_code varchar(10) NOT NULL,
    user_code varchar(10) NOT NULL REFERENCES app_user,
    module varchar(10) NOT NULL,
    menu_type varchar(10) NOT NULL,
    cmenu_uniqueid varchar(60) NOT NULL,
    PRIMARY KEY (mh_code, user_code, module, menu_type, cmenu_uniqueid)
);

CREATE TABLE item (
    it_code varchar(20) PRIMARY KEY,
    itc_desc varchar(150) NOT NULL,
    su_code varchar(10) NOT NULL,                     -- unit
    tx_code varchar(10) NOT NULL DEFAULT '',
    txn_salper numeric NOT NULL DEFAULT 0,       -- sales tax percent
    mcc_batchrqd char(1) NOT NULL DEFAULT 'Y',
    mcc_stockable char(1) NOT NULL DEFAULT 'Y',
    rkc_desc varchar(50) NOT NULL DEFAULT ''          -- rack
);

-- One row a batch in a store, named by the document it came in on.
CREATE TABLE stock (
    st_code varchar(10) NOT NULL REFERENCES ps_store,
    it_code varchar(20) NOT NULL REFERENCES item,
    itc_doctype varchar(10) NOT NULL,
    itc_docno varchar(20) NOT NULL,
    itc_slno varchar(10) NOT NULL,
    itd_docdt date NOT NULL,
    itc_batchno varchar(30) NOT NULL,
    itd_expdate date,
    itn_qty numeric NOT NULL,
    itn_prate numeric NOT NULL,
    itn_mrp numeric NOT NULL,
    itn_originalmrp numeric NOT NULL DEFAULT 0,
    itn_pack numeric NOT NULL DEFAULT 1,
    itn_strip numeric NOT NULL DEFAULT 1,
    itc_purtype varchar(10) NOT NULL DEFAULT '',
    itc_mrptype varchar(10) NOT NULL DEFAULT '',
    pdn_barcode varchar(30) NOT NULL DEFAULT '',
    itc_manubarcode varchar(30) NOT NULL DEFAULT '',
    PRIMARY KEY (st_code, it_code, itc_doctype, itc_docno, itc_slno)
);

CREATE TABLE store_req (
    src_slno varchar(10) PRIMARY KEY,
    sr_no varchar(6) NOT NULL,                        -- the requisition number the user enters
    src_reqstcode varchar(10) NOT NULL REFERENCES ps_store,  -- the requesting store
    src_reqto char(1) NOT NULL DEFAULT 'S',           -- S: to a store, P: to the pharmacy
    st_code varchar(10) NOT NULL REFERENCES ps_store, -- the store it is raised to
    src_mhcode varchar(10),
    srd_date date NOT NULL,
    src_cancel char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE store_req_detail (
    src_slno varchar(10) NOT NULL REFERENCES store_req,
    srn_order int NOT NULL,
    it_code varchar(20) NOT NULL REFERENCES item,
    srn_qty numeric NOT NULL,
    srn_supqty numeric NOT NULL DEFAULT 0,
    srn_canqty numeric NOT NULL DEFAULT 0,
    PRIMARY KEY (src_slno, srn_order)
);

CREATE SEQUENCE store_issue_seq;

CREATE TABLE store_issue (
    sic_slno varchar(10) PRIMARY KEY,
    si_no varchar(6) NOT NULL,
    st_code varchar(10) NOT NULL REFERENCES ps_store,
    mh_code varchar(10) NOT NULL,
    sic_deststcode varchar(10) NOT NULL REFERENCES ps_store,
    sic_destmhcode varchar(10),
    sid_date date NOT NULL,
    sic_issuedby varchar(100) NOT NULL,
    sic_recvdby varchar(100) NOT NULL,
    sic_maninno varchar(30),
    sin_amount numeric NOT NULL DEFAULT 0,
    sic_mark char(1) NOT NULL,                        -- Y: already put into the receiving store
    sr_no varchar(10) REFERENCES store_req,           -- the requisition issued against
    sic_cancel char(1) NOT NULL DEFAULT 'N',
    sic_cancelreason varchar(500),
    user_code varchar(10)
);

CREATE TABLE store_issue_detail (
    sic_slno varchar(10) NOT NULL REFERENCES store_issue,
    sin_order int NOT NULL,
    it_code varchar(20) NOT NULL REFERENCES item,
    itc_doctype varchar(10) NOT NULL,
    itc_docno varchar(20) NOT NULL,
    itc_slno varchar(10) NOT NULL,
    itd_docdt date,
    itc_batchno varchar(30) NOT NULL,
    itd_expdate date,
    sin_qty numeric NOT NULL,
    sin_ackqty numeric NOT NULL DEFAULT 0,      -- acknowledged by the receiving store
    itn_prate numeric NOT NULL,
    itn_mrp numeric NOT NULL,
    itn_originalmrp numeric NOT NULL DEFAULT 0,
    itn_pack numeric NOT NULL DEFAULT 1,
    itn_strip numeric NOT NULL DEFAULT 1,
    itc_purtype varchar(10) NOT NULL DEFAULT '',
    itc_mrptype varchar(10) NOT NULL DEFAULT '',
    su_code varchar(10),
    tx_code varchar(10),
    pdn_barcode varchar(30) NOT NULL DEFAULT '',
    PRIMARY KEY (sic_slno, sin_order)
);

-- A store's monthly process that has run for a month closes that month to issues.
CREATE TABLE monthly_process (
    st_code varchar(10) NOT NULL REFERENCES ps_store,
    mp_type char(1) NOT NULL,                         -- S: store
    mp_month date NOT NULL,                           -- first day of the month
    PRIMARY KEY (st_code, mp_type, mp_month)
);
