-- Finished-goods stock of a branch database: one row per pack.
-- Dates are yyyy-MM-dd text; OUT_DATE is NULL while the pack is in stock.
-- BRANCH is '1' for SAMRONG, '2' for the others; CONSIGN_FLAG is 'Y' for consignment stock.
CREATE TABLE IF NOT EXISTS FG_STOCK (
    CUST_CODE TEXT,
    MAT_SPEC TEXT,
    MAT_THICK REAL,
    PACK_NO TEXT,
    SIZE TEXT,
    MAT_NO TEXT,
    CONTRACT_NO TEXT,
    HEAT_NO TEXT,
    LC_NO TEXT,
    IN_DATE TEXT,
    OUT_DATE TEXT,
    WH_CODE TEXT,
    REMARK TEXT,
    CONSIGN_FLAG TEXT,
    ST_AREA TEXT,
    QTY INTEGER,
    WT REAL,
    BRANCH TEXT
);
