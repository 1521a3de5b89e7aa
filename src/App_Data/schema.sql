-- Store database of the stock adjustment page (SQLite). The start script creates
-- App_Data/store.db from this file and seed.sql when the database is absent.
CREATE TABLE MST_HOSPITAL (
  MH_CODE              VARCHAR(10)  NOT NULL PRIMARY KEY,
  MHC_DESC             VARCHAR(100),
  HON_INVENTORYDECIMAL INT          NOT NULL DEFAULT 4      -- rate decimals
);
CREATE TABLE MST_STORE (
  ST_CODE           VARCHAR(10)  NOT NULL PRIMARY KEY,
  MH_CODE           VARCHAR(10)  NOT NULL REFERENCES MST_HOSPITAL,
  STC_DESC          VARCHAR(100) NOT NULL,
  PSC_SUPP_ITEM     VARCHAR(1),                             -- item listing mode
  PSN_GRNQTYDECIMAL INT                                     -- quantity decimals
);
CREATE TABLE MST_USER (
  USC_CODE VARCHAR(20)  NOT NULL PRIMARY KEY,
  USC_NAME VARCHAR(100) NOT NULL
);
CREATE TABLE MST_CATEGORY (
  CAT_CODE VARCHAR(10)  NOT NULL PRIMARY KEY,
  CAT_DESC VARCHAR(100) NOT NULL
);
CREATE TABLE MST_ITEM (
  IT_CODE      VARCHAR(20)  NOT NULL PRIMARY KEY,
  ITC_DESC     VARCHAR(200) NOT NULL,
  ITC_ALIAS    VARCHAR(50),
  CAT_CODE     VARCHAR(10)  NOT NULL REFERENCES MST_CATEGORY,
  ITN_PACK     INT,                                         -- units in a pack
  ITN_STRIP    INT,                                         -- packs in a box
  MCC_BATCHRQD CHAR(1)      NOT NULL DEFAULT 'Y' CHECK (MCC_BATCHRQD IN ('Y','N'))
);
CREATE TABLE MST_SUPPLIER (
  SU_CODE  VARCHAR(10)  NOT NULL PRIMARY KEY,
  SUC_NAME VARCHAR(100) NOT NULL
);
CREATE TABLE MST_TAX (
  TX_CODE        VARCHAR(10)  NOT NULL PRIMARY KEY,
  TXC_DESC       VARCHAR(100) NOT NULL,
  TXN_SALETAXPER DECIMAL(9,2) NOT NULL DEFAULT 0
);
-- One row per store, item and document line: a batch and its stock in base units.
-- Document type A holds the batches that stock adjustments created, under the adjustment serial.
CREATE TABLE INV_STOCK (
  ST_CODE         VARCHAR(10)   NOT NULL REFERENCES MST_STORE,
  IT_CODE         VARCHAR(20)   NOT NULL REFERENCES MST_ITEM,
  ITC_DOCTYPE     VARCHAR(3)    NOT NULL,
  ITC_DOCNO       VARCHAR(20)   NOT NULL,
  ITC_SLNO        VARCHAR(5)    NOT NULL,
  ITD_DOCDT       DATETIME,
  ITC_BATCHNO     VARCHAR(15),
  ITD_EXPDATE     DATETIME,
  SU_CODE         VARCHAR(10)   NOT NULL REFERENCES MST_SUPPLIER,
  TX_CODE         VARCHAR(10)   NOT NULL REFERENCES MST_TAX,
  ITN_QTY         DECIMAL(18,4) NOT NULL DEFAULT 0 CHECK (ITN_QTY >= 0),
  ITN_PRATE       DECIMAL(18,4) NOT NULL,                   -- per ITC_PURTYPE unit
  ITC_PURTYPE     CHAR(1)       NOT NULL DEFAULT 'N' CHECK (ITC_PURTYPE IN ('N','P','B')),
  ITN_MRP         DECIMAL(18,4) NOT NULL,                   -- per ITC_MRPTYPE unit
  ITN_ORIGINALMRP DECIMAL(18,4) NOT NULL,
  ITC_MRPTYPE     CHAR(1)       NOT NULL DEFAULT 'N' CHECK (ITC_MRPTYPE IN ('N','P','B')),
  ITN_PACK        INT           NOT NULL DEFAULT 1 CHECK (ITN_PACK >= 1),
  ITN_STRIP       INT           NOT NULL DEFAULT 1 CHECK (ITN_STRIP >= 1),
  PRIMARY KEY (ST_CODE, IT_CODE, ITC_DOCTYPE, ITC_DOCNO, ITC_SLNO)
);
-- One row per adjusted batch; ST_SLNO is the adjustment serial that the history cancels by.
CREATE TABLE INV_STOCK_ADJ (
  ST_SLNO        INTEGER       NOT NULL PRIMARY KEY AUTOINCREMENT,
  ST_CODE        VARCHAR(10)   NOT NULL REFERENCES MST_STORE,
  STD_DATE       DATETIME      NOT NULL,
  IT_CODE        VARCHAR(20)   NOT NULL REFERENCES MST_ITEM,
  ITC_TYPE       CHAR(1)       NOT NULL CHECK (ITC_TYPE IN ('E','S')),
  ITC_NEW        CHAR(1)       NOT NULL CHECK (ITC_NEW IN ('N','O')),
  ITC_DOCTYPE    VARCHAR(3)    NOT NULL,                    -- key of the stock row adjusted
  ITC_DOCNO      VARCHAR(20)   NOT NULL,
  ITC_SLNO       VARCHAR(5)    NOT NULL,
  ITC_BATCHNO    VARCHAR(15),
  ITD_EXPDATE    DATETIME,
  ITN_QTY        DECIMAL(18,4) NOT NULL CHECK (ITN_QTY > 0), -- base units
  ITN_PRATE      DECIMAL(18,4) NOT NULL,                    -- per base unit
  ITN_MRP        DECIMAL(18,4) NOT NULL,
  STC_DESC       VARCHAR(255),
  STC_USER       VARCHAR(20),
  STC_CANCEL     CHAR(1)       NOT NULL DEFAULT 'N' CHECK (STC_CANCEL IN ('Y','N')),
  STD_CANCELDATE DATETIME
);
