-- Stock Adjustment: the tables the page reads and writes (PostgreSQL 15).
-- Column names: table prefix, then C (text), N (number) or D (date); keys are prefix_CODE.
-- Safe to load again: every table is dropped first.

DROP TABLE IF EXISTS monthly_process CASCADE;
DROP TABLE IF EXISTS stock_adjustment CASCADE;
DROP TABLE IF EXISTS batch_stock CASCADE;
DROP TABLE IF EXISTS item CASCADE;
DROP TABLE IF EXISTS item_category CASCADE;
DROP TABLE IF EXISTS supplier CASCADE;
DROP TABLE IF EXISTS tax CASCADE;
DROP TABLE IF EXISTS user_rights CASCADE;
DROP TABLE IF EXISTS app_user CASCADE;
DROP TABLE IF EXISTS store CASCADE;
DROP TABLE IF EXISTS outlet CASCADE;
DROP TABLE IF EXISTS hospital CASCADE;

CREATE TABLE hospital (
    MH_CODE        varchar(10) PRIMARY KEY,
    MHC_DESC       varchar(100) NOT NULL,
    MHN_DECIMAL    integer NOT NULL DEFAULT 2,     -- decimals of rates and amounts
    MHN_INVDECIMAL integer NOT NULL DEFAULT 3      -- decimals of inventory quantities
);

CREATE TABLE outlet (
    OU_CODE    varchar(10) PRIMARY KEY,
    OUC_DESC   varchar(100) NOT NULL,
    OUC_MHCODE varchar(10) NOT NULL REFERENCES hospital
);

CREATE TABLE store (
    PS_CODE    varchar(10) PRIMARY KEY,
    PSC_DESC   varchar(100) NOT NULL,
    PSC_OUCODE varchar(10) NOT NULL REFERENCES outlet
);

CREATE TABLE app_user (
    US_CODE    varchar(20) PRIMARY KEY,
    USC_NAME   varchar(100) NOT NULL,
    USC_MHCODE varchar(10) NOT NULL REFERENCES hospital
);

CREATE TABLE user_rights (
    URC_USCODE  varchar(20) NOT NULL REFERENCES app_user,
    URC_MODULE  varchar(20) NOT NULL,
    URC_RIGHT   varchar(50) NOT NULL,
    URC_MHCODE  varchar(10) NOT NULL REFERENCES hospital,
    URC_PROCESS char(1) NOT NULL DEFAULT 'Y',       -- Y: the user may, N: may not
    PRIMARY KEY (URC_USCODE, URC_MODULE, URC_RIGHT, URC_MHCODE)
);

CREATE TABLE item_category (
    MC_CODE varchar(10) PRIMARY KEY,
    MCC_DESC varchar(100) NOT NULL
);

CREATE TABLE supplier (
    SU_CODE  varchar(10) PRIMARY KEY,
    SUC_NAME varchar(100) NOT NULL
);

CREATE TABLE tax (
    TX_CODE  varchar(10) PRIMARY KEY,
    TXC_DESC varchar(100) NOT NULL,
    TXN_RATE numeric NOT NULL DEFAULT 0
);

CREATE TABLE item (
    IT_CODE       varchar(20) PRIMARY KEY,
    ITC_ALIAS     varchar(30) NOT NULL,
    ITC_DESC      varchar(150) NOT NULL,
    ITC_MCCODE    varchar(10) REFERENCES item_category,
    ITC_TYPE      varchar(30),                    -- kind of item: DRUG, CONSUMABLE, ...
    ITC_BREAKABLE char(1) NOT NULL DEFAULT 'N',    -- Y: sold in loose units too
    ITN_BREAKQTY  numeric NOT NULL DEFAULT 0,      -- loose units in one unit
    ITN_PACK      numeric,
    ITN_STRIP     numeric,
    ITC_PURTYPE   varchar(5),                     -- purchase rate per B(ox), P(ack) or N(one)
    ITC_MRPTYPE   varchar(5),                     -- MRP per B(ox), P(ack) or N(one)
    ITN_PRATE     numeric,                        -- default purchase rate
    ITN_MRP       numeric,                        -- default MRP
    ITC_TXCODE    varchar(10)
);

-- One row per batch of an item in a store, keyed by the document that brought it in.
CREATE TABLE batch_stock (
    PHC_ITCODE  varchar(20) NOT NULL REFERENCES item,
    PHC_STCODE  varchar(10) NOT NULL REFERENCES store,
    PHC_BATCH   varchar(30) NOT NULL,
    PHC_DOCTYPE varchar(5)  NOT NULL,             -- P purchase, A stock adjustment, ...
    PHC_DOCNO   varchar(20) NOT NULL,
    PHC_SLNO    varchar(5)  NOT NULL,
    PHD_DOCDT   date NOT NULL,
    PHD_EXPDATE date,
    PHN_QTY     numeric NOT NULL DEFAULT 0,
    PHN_LOOSE   numeric NOT NULL DEFAULT 0,
    PHN_PRATE   numeric,
    PHN_MRP     numeric,
    PHN_ORGMRP  numeric,
    PHC_SUCODE  varchar(10),
    PHC_TXCODE  varchar(10),
    PHN_STRIP   numeric,
    PHN_PACK    numeric,
    PHC_PURTYPE varchar(5),
    PHC_MRPTYPE varchar(5),
    PRIMARY KEY (PHC_ITCODE, PHC_STCODE, PHC_BATCH, PHC_DOCTYPE, PHC_DOCNO, PHC_SLNO)
);

-- One row per line of an adjustment; ST_SLNO is the adjustment's number.
CREATE TABLE stock_adjustment (
    ST_SLNO          integer NOT NULL,
    STN_LINENO       integer NOT NULL,
    STD_DATE         date NOT NULL,
    STC_USCODE       varchar(20) NOT NULL,
    STC_OUCODE       varchar(10) NOT NULL,
    STC_MHCODE       varchar(10) NOT NULL,
    STC_ITCODE       varchar(20) NOT NULL,
    STC_STCODE       varchar(10) NOT NULL,
    STC_BATCH        varchar(30) NOT NULL,
    STC_DOCTYPE      varchar(5)  NOT NULL,
    STC_DOCNO        varchar(20) NOT NULL,
    STC_ITCSLNO      varchar(5)  NOT NULL,
    STC_NEW          char(1) NOT NULL DEFAULT 'O', -- O: existing batch, N: batch made by this line
    STC_TYPE         char(1),                      -- E excess, S shortage
    STN_OLDQTY       numeric NOT NULL DEFAULT 0,
    STN_OLDLOOSE     numeric NOT NULL DEFAULT 0,
    STN_NEWQTY       numeric NOT NULL DEFAULT 0,
    STN_NEWLOOSE     numeric NOT NULL DEFAULT 0,
    STC_REMARKS      varchar(250),
    STC_CANCEL       char(1) NOT NULL DEFAULT 'N',
    STC_CANCELREASON varchar(250),
    PRIMARY KEY (ST_SLNO, STN_LINENO)
);

-- An outlet's month that has been closed by the monthly process (MPD_MONTH: its first day).
CREATE TABLE monthly_process (
    MPC_OUCODE varchar(10) NOT NULL REFERENCES outlet,
    MPD_MONTH  date NOT NULL,
    PRIMARY KEY (MPC_OUCODE, MPD_MONTH)
);
