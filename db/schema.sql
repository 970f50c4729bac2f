-- Cash Collection: the tables the page reads and writes (PostgreSQL).
CREATE TABLE hospital (
    ho_code                 varchar(10) PRIMARY KEY,
    ho_name                 varchar(100) NOT NULL,
    mhc_usercashshift       char(1) NOT NULL DEFAULT 'N',
    mhc_digitalbill         char(1) NOT NULL DEFAULT 'N',
    mhc_billprintcollection char(1) NOT NULL DEFAULT 'N',
    mhc_decimal             integer NOT NULL DEFAULT 2,
    mhc_cashlimit           numeric(14,2) NOT NULL DEFAULT 0
);

CREATE TABLE users (
    us_code varchar(10) PRIMARY KEY,
    us_name varchar(100) NOT NULL,
    ho_code varchar(10) NOT NULL REFERENCES hospital
);

CREATE TABLE user_menu_rights (
    ho_code        varchar(10) NOT NULL REFERENCES hospital,
    us_code        varchar(10) NOT NULL REFERENCES users,
    cmenu_module   varchar(10) NOT NULL,
    cmenu_uniqueid varchar(50) NOT NULL,
    PRIMARY KEY (ho_code, us_code, cmenu_module, cmenu_uniqueid)
);

CREATE TABLE user_screen_rights (
    ho_code     varchar(10) NOT NULL REFERENCES hospital,
    us_code     varchar(10) NOT NULL REFERENCES users,
    ur_module   varchar(10) NOT NULL,
    ur_uniqueid varchar(50) NOT NULL,
    ur_add      boolean NOT NULL DEFAULT FALSE,
    PRIMARY KEY (ho_code, us_code, ur_module, ur_uniqueid)
);

CREATE TABLE user_shift (
    ho_code varchar(10) NOT NULL REFERENCES hospital,
    us_code varchar(10) NOT NULL REFERENCES users,
    sh_from timestamp NOT NULL,
    sh_to   timestamp
);

CREATE TABLE counter (
    cn_code  varchar(10) PRIMARY KEY,
    ho_code  varchar(10) NOT NULL REFERENCES hospital,
    cnc_desc varchar(100) NOT NULL,
    cn_type  char(2) NOT NULL CHECK (cn_type IN ('OP', 'IP'))
);

CREATE TABLE outlet (
    ou_code varchar(10) PRIMARY KEY,
    ho_code varchar(10) NOT NULL REFERENCES hospital,
    ou_name varchar(100) NOT NULL,
    ou_type char(2) NOT NULL CHECK (ou_type IN ('PH', 'LB'))
);

CREATE TABLE patient (
    pt_no   varchar(10) PRIMARY KEY,
    pt_name varchar(100) NOT NULL,
    age     varchar(10),
    gender  varchar(10)
);

-- Bills awaiting collection; ptpayable is negative for returns and refunds.
CREATE TABLE bill (
    bmc_slno    serial PRIMARY KEY,
    ho_code     varchar(10) NOT NULL REFERENCES hospital,
    modl        char(2) NOT NULL CHECK (modl IN ('OP', 'PH', 'LB', 'IP')),
    module      varchar(30) NOT NULL,
    ou_code     varchar(10) REFERENCES outlet,
    cn_code     varchar(10) REFERENCES counter,
    ip_no       varchar(15),
    bill_serial varchar(10),
    bill_no     varchar(6) NOT NULL,
    bill_mode   varchar(10) NOT NULL DEFAULT 'CASH',
    bmd_date    timestamp NOT NULL,
    pt_no       varchar(10) NOT NULL REFERENCES patient,
    net         numeric(14,2) NOT NULL,
    advance     numeric(14,2) NOT NULL DEFAULT 0,
    ptpayable   numeric(14,2) NOT NULL,
    us_code     varchar(10) REFERENCES users,
    collected   boolean NOT NULL DEFAULT FALSE
);

CREATE TABLE collection (
    bmc_slno          integer PRIMARY KEY REFERENCES bill,
    module            varchar(30) NOT NULL,
    cashamt           numeric(14,2) NOT NULL DEFAULT 0,
    cashsettled       numeric(14,2) NOT NULL DEFAULT 0,
    cashret           numeric(14,2) NOT NULL DEFAULT 0,
    chequeamt         numeric(14,2) NOT NULL DEFAULT 0,
    chequeno          varchar(20),
    chequedate        date,
    bmc_banktranstype varchar(10),
    bp_code           varchar(10),
    bkc_code          varchar(10),
    chequebank        varchar(100),
    chequebankacno    varchar(30),
    cardamt           numeric(14,2) NOT NULL DEFAULT 0,
    cardexpdate       date,
    nameoncard        varchar(100),
    cardno            varchar(30),
    receiptno         varchar(30),
    authoritycode     varchar(30),
    sw_code           varchar(10),
    bmc_swbkcode      varchar(10),
    cn_code           varchar(10) NOT NULL,
    us_code           varchar(10) NOT NULL,
    ipno              varchar(15),
    collected_at      timestamp NOT NULL DEFAULT now()
);
