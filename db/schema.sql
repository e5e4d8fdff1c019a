-- The tables that the Store Issue page's business classes (src/Core) read.
-- Column prefixes follow the hospital system: XXC_ text, XXN_ number, XXD_ date.

create table hospital (
    ho_code      varchar(10) primary key,
    hoc_name     varchar(100) not null,
    hon_decimal  integer not null default 2,      -- decimals for quantities and amounts
    hon_fmonth   integer not null default 4       -- first month of the financial year, 1 to 12
);

-- A pharmacy store counter that issues stock to outlets.
create table storecounter (
    psc_code      varchar(10) primary key,
    psc_desc      varchar(100) not null,
    psn_lsino     integer not null default 1,     -- next issue number
    psc_siamt     char(1) not null default 'P',   -- 'M': issues priced at MRP, else at purchase rate
    psc_streqfull char(1) not null default 'N'    -- 'Y': a requisition is issued in full at once
);

create table outlet (
    ou_code      varchar(10) primary key,
    ouc_desc     varchar(100) not null,
    ouc_stock    char(1) not null default 'Y',
    ouc_reqapprv char(1) not null default 'N'     -- approvals its requisitions need: 'B', 'G', 'D'
);

create table item (
    it_code      varchar(10) primary key,
    itc_desc     varchar(100) not null,
    rkc_desc     varchar(30) not null default '',  -- rack
    itn_strip    numeric(12,2) not null default 1,
    itn_pack     numeric(12,2) not null default 1,
    itn_mrp      numeric(12,2) not null default 0,
    itn_prate    numeric(12,2) not null default 0,
    tx_code      varchar(10) not null default '',
    itc_purtype  varchar(5) not null default '',
    itc_mrptype  varchar(5) not null default ''
);

-- A counter's stock, one row for each batch received.
create table itemstock (
    itc_slno        serial primary key,
    psc_code        varchar(10) not null references storecounter,
    it_code         varchar(10) not null references item,
    itc_batchno     varchar(30) not null,
    itd_expdate     date not null,
    itn_qty         numeric(12,2) not null,
    itn_mrp         numeric(12,2) not null,
    itn_prate       numeric(12,2) not null,
    itn_originalmrp numeric(12,2),
    pdn_barcode     varchar(30) not null default '',
    itc_doctype     varchar(5) not null default '',
    itd_docdt       date,
    itc_docno       varchar(20) not null default '',
    su_code         varchar(10) not null default ''
);

create table outletstock (
    ou_code  varchar(10) not null references outlet,
    it_code  varchar(10) not null references item,
    osn_qty  numeric(12,2) not null,
    primary key (ou_code, it_code)
);

-- An outlet's requisition to a counter.
create table storereq (
    src_slno    serial primary key,
    sr_no       varchar(20) not null,
    psc_code    varchar(10) not null references storecounter,
    ou_code     varchar(10) not null references outlet,
    srd_date    timestamp not null default localtimestamp,
    src_reqto   char(1) not null default 'S',     -- 'P': made to the pharmacy
    src_cancel  char(1) not null default 'N',
    src_close   char(1) not null default 'N',
    srd_depauth char(1) not null default 'N',     -- department approval given
    srd_genauth char(1) not null default 'N',     -- general approval given
    unique (sr_no, psc_code)
);

create table storereqdetl (
    srn_lineno serial primary key,
    src_slno   integer not null references storereq,
    it_code    varchar(10) not null references item,
    srn_qty    numeric(12,2) not null,            -- requested
    srn_supqty numeric(12,2) not null default 0   -- supplied so far
);

-- A saved issue and its lines, one for each batch issued from.
create table storeissue (
    si_slno      serial primary key,
    si_no        varchar(20) not null,
    psc_code     varchar(10) not null references storecounter,
    src_slno     integer not null references storereq,
    sid_date     timestamp not null default localtimestamp,
    sin_amount   numeric(12,2) not null default 0,
    sic_maninno  varchar(30) not null default '',  -- manual indent number
    sic_recvdby  varchar(50) not null default '',
    sic_issuedby varchar(50) not null default '',
    sic_cancel   char(1) not null default 'N'
);

create table storeissuedetl (
    sin_lineno  serial primary key,
    si_slno     integer not null references storeissue,
    sic_itcslno integer not null references itemstock,
    sin_qty     numeric(12,2) not null
);
