-- Lab bill refund: the tables the screen reads and writes (PostgreSQL).

CREATE TABLE hospital (
    mh_code     varchar(10) PRIMARY KEY,
    mhc_name    varchar(100) NOT NULL,
    hon_decimal integer NOT NULL,              -- decimals amounts are shown with
    hon_fmonth  integer NOT NULL               -- first month of the financial year
);

CREATE TABLE opd_setup (
    opd_wdate date NOT NULL                    -- the OPD working date
);

CREATE TABLE billing_counter (
    bc_code    varchar(10) PRIMARY KEY,
    bcc_desc   varchar(60) NOT NULL,
    blc_billno char(1) NOT NULL,               -- 'O': numbered per outlet, else per counter
    bcd_wdate  date NOT NULL                   -- the working date refunds are made on
);

CREATE TABLE outlet (
    ou_code  varchar(10) PRIMARY KEY,
    ouc_desc varchar(60) NOT NULL,
    bc_code  varchar(10) REFERENCES billing_counter
);

CREATE TABLE counter (
    cn_code  varchar(10) PRIMARY KEY,
    cnc_desc varchar(60) NOT NULL,
    ou_code  varchar(10) NOT NULL REFERENCES outlet
);

CREATE TABLE refund_number (
    rnc_type   char(1) NOT NULL,               -- refund type: C, R, M, I, O
    rnc_billno char(1) NOT NULL,               -- blc_billno it was numbered by
    rnc_code   varchar(10) NOT NULL,           -- outlet or counter
    rnn_lastno integer NOT NULL,
    PRIMARY KEY (rnc_type, rnc_billno, rnc_code)
);

CREATE TABLE refund_serial (
    rsc_year   varchar(4) NOT NULL,
    mh_code    varchar(10) NOT NULL,
    rsn_lastno integer NOT NULL,
    PRIMARY KEY (rsc_year, mh_code)
);

CREATE TABLE salutation (
    sa_code   varchar(10) PRIMARY KEY,
    sac_alias varchar(10) NOT NULL
);

CREATE TABLE patient (
    pt_no     varchar(20) PRIMARY KEY,
    sa_code   varchar(10) REFERENCES salutation,
    ptc_name  varchar(100) NOT NULL
);

CREATE TABLE doctor (
    do_code  varchar(10) PRIMARY KEY,
    doc_name varchar(100) NOT NULL
);

CREATE TABLE customer (
    cu_code  varchar(10) PRIMARY KEY,
    cuc_name varchar(100) NOT NULL
);

CREATE TABLE patient_type (
    pt_code  varchar(10) PRIMARY KEY,
    ptc_desc varchar(60) NOT NULL
);

CREATE TABLE lab (
    lb_code  varchar(10) PRIMARY KEY,
    lbc_desc varchar(60) NOT NULL
);

CREATE TABLE lab_procedure (
    pd_code  varchar(10) PRIMARY KEY,
    pdc_desc varchar(100) NOT NULL
);

CREATE TABLE lab_bill (
    bmc_slno   varchar(20) PRIMARY KEY,
    bm_no      varchar(10) NOT NULL,
    bmc_cacr   char(1) NOT NULL,               -- bill type: C, R, M, I, O
    bmd_date   date NOT NULL,
    pt_no      varchar(20) NOT NULL REFERENCES patient,
    do_code    varchar(10) REFERENCES doctor,
    cu_code    varchar(10) REFERENCES customer,
    bmc_ptcode varchar(10) REFERENCES patient_type,
    ou_code    varchar(10) NOT NULL REFERENCES outlet,
    cn_code    varchar(10) NOT NULL REFERENCES counter,
    mh_code    varchar(10) NOT NULL REFERENCES hospital,
    bmc_cancel char(1) NOT NULL DEFAULT 'N'    -- 'C': cancelled
);

CREATE TABLE lab_bill_item (
    bmc_slno         varchar(20) NOT NULL REFERENCES lab_bill,
    bmc_cnt          integer NOT NULL,
    lb_code          varchar(10) NOT NULL REFERENCES lab,
    pd_code          varchar(10) NOT NULL REFERENCES lab_procedure,
    pdn_qty          numeric(10,2) NOT NULL,
    pdn_rate         numeric(12,2) NOT NULL,
    bmn_disper       numeric(5,2) NOT NULL DEFAULT 0,
    bmn_deductper    numeric(5,2) NOT NULL DEFAULT 0,
    rpn_copaymentper numeric(5,2) NOT NULL DEFAULT 0,
    rpc_scheme       char(1) NOT NULL DEFAULT 'N', -- 'Y': insured
    bmc_coll         char(1) NOT NULL DEFAULT 'N', -- 'Y': sample collected
    ipoppackage      varchar(10) NOT NULL DEFAULT '', -- package code, '' when none
    PRIMARY KEY (bmc_slno, bmc_cnt)
);

CREATE TABLE op_consolidated_bill (
    pt_no    varchar(20) NOT NULL REFERENCES patient,
    ocd_date date NOT NULL,
    mh_code  varchar(10) NOT NULL REFERENCES hospital
);

CREATE TABLE cash_close (
    cn_code  varchar(10) NOT NULL REFERENCES counter,
    ou_code  varchar(10) NOT NULL REFERENCES outlet,
    ccd_date date NOT NULL,
    PRIMARY KEY (cn_code, ou_code, ccd_date)
);

CREATE TABLE lab_refund (
    rfc_slno           varchar(20) PRIMARY KEY,
    rfc_cacr           char(1) NOT NULL,       -- refund type
    bmc_slno           varchar(20) NOT NULL REFERENCES lab_bill,
    rfn_groamt         numeric(12,2) NOT NULL,
    rfn_disamt         numeric(12,2) NOT NULL,
    rfn_netamt         numeric(12,2) NOT NULL,
    rfc_finyear        varchar(4),
    rfc_patient        varchar(20),
    dmc_slno           varchar(20),
    rc_code            varchar(10),
    rfc_cancel         char(1) NOT NULL DEFAULT 'N', -- 'C': cancelled
    us_code            varchar(10),
    ou_code            varchar(10) NOT NULL REFERENCES outlet,
    rf_no              varchar(10) NOT NULL,
    rfd_date           timestamp NOT NULL,
    cn_code            varchar(10) REFERENCES counter,
    rfc_collprint      varchar(1),
    rpn_rtptpayable    numeric(12,2) NOT NULL,
    rpn_rttotcopayment numeric(12,2) NOT NULL,
    bmn_rtcredit       numeric(12,2) NOT NULL,
    rfn_cash           numeric(12,2) NOT NULL,
    rfn_cheque         numeric(12,2) NOT NULL,
    rfc_chqno          varchar(20),
    rfd_chqdate        date,
    rfc_accno          varchar(30),
    rfc_bankname       varchar(60),
    rfn_card           numeric(12,2) NOT NULL,
    rfc_cardno         varchar(30),
    rfc_cardname       varchar(60),
    rfd_expdate        date,
    rfc_cu_code        varchar(10),
    mh_code            varchar(10) NOT NULL REFERENCES hospital,
    rfc_machine        varchar(60),
    rfc_osuser         varchar(60),
    rfc_module         varchar(10),
    rpn_rttotdeduct    numeric(12,2) NOT NULL,
    rfc_inhouse        varchar(1),
    rfc_ptcode         varchar(10),
    rfc_consolidate    varchar(1)
);

CREATE TABLE lab_refund_item (
    rfc_slno        varchar(20) NOT NULL REFERENCES lab_refund,
    bmc_slno        varchar(20) NOT NULL,
    bmc_cnt         integer NOT NULL,
    pd_code         varchar(10) NOT NULL,
    lb_code         varchar(10) NOT NULL,
    rfc_patient     varchar(20),
    pdn_rate        numeric(12,2) NOT NULL,
    pdn_qty         numeric(10,2) NOT NULL,
    rfn_qty         numeric(10,2) NOT NULL,
    bmn_disper      numeric(5,2) NOT NULL,
    rfn_disamt      numeric(12,2) NOT NULL,
    rfn_netamt      numeric(12,2) NOT NULL,
    rfc_cancel      char(1) NOT NULL DEFAULT 'N',
    us_code         varchar(10),
    rpc_scheme      char(1) NOT NULL DEFAULT 'N',
    rpn_rtcopayment numeric(12,2) NOT NULL,
    rpn_rtdeduct    numeric(12,2) NOT NULL,
    mh_code         varchar(10),
    rfc_ipoppkcode  varchar(10),
    rfc_ipoppackage varchar(10),
    ou_code         varchar(10),
    rfd_date        timestamp,
    PRIMARY KEY (rfc_slno, bmc_cnt),
    FOREIGN KEY (bmc_slno, bmc_cnt) REFERENCES lab_bill_item
);

CREATE TABLE app_log (
    apl_id          serial PRIMARY KEY,
    apc_module      varchar(10),
    apc_docno       varchar(20),
    apd_docdate     timestamp,
    apc_type        varchar(20),
    apc_before      varchar(200),
    apc_action      varchar(1),
    apc_after       varchar(200),
    pt_no           varchar(20),
    us_code         varchar(10),
    apc_reason      varchar(200),
    created_us_code varchar(10),
    apc_mhcode      varchar(10),
    apc_machine     varchar(60),
    apc_osuser      varchar(60),
    apc_modulefrom  varchar(20),
    apd_created     timestamp NOT NULL DEFAULT now()
);
