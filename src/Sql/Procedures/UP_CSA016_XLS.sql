-- Packs in stock at some time between @p_BDate and @p_EDate (yyyy-MM-dd) for the customer
-- @p_CustCode ('0' = every customer), the branch @p_Branch and the choice @p_OPT1
-- ('2' consignment stock, '1' the rest): brought forward, in, out and balance of each pack.
SELECT CUST_CODE, MAT_SPEC, MAT_THICK, PACK_NO, SIZE, MAT_NO, CONTRACT_NO, HEAT_NO, LC_NO,
       IN_DATE, OUT_DATE, WH_CODE, REMARK,
       BF_QTY, BF_WT, IN_QTY, IN_WT, OUT_QTY, OUT_WT,
       BF_QTY + IN_QTY - OUT_QTY AS BAL_QTY, BF_WT + IN_WT - OUT_WT AS BAL_WT,
       CONSIGN_FLAG, ST_AREA
FROM (SELECT *,
             CASE WHEN IN_DATE < @p_BDate THEN QTY ELSE 0 END AS BF_QTY,
             CASE WHEN IN_DATE < @p_BDate THEN WT ELSE 0.0 END AS BF_WT,
             CASE WHEN IN_DATE >= @p_BDate THEN QTY ELSE 0 END AS IN_QTY,
             CASE WHEN IN_DATE >= @p_BDate THEN WT ELSE 0.0 END AS IN_WT,
             CASE WHEN OUT_DATE <= @p_EDate THEN QTY ELSE 0 END AS OUT_QTY,
             CASE WHEN OUT_DATE <= @p_EDate THEN WT ELSE 0.0 END AS OUT_WT
      FROM FG_STOCK
      WHERE IN_DATE <= @p_EDate
        AND (OUT_DATE IS NULL OR OUT_DATE >= @p_BDate)
        AND (@p_CustCode = '0' OR CUST_CODE = @p_CustCode)
        AND BRANCH = @p_Branch
        AND (CASE WHEN CONSIGN_FLAG = 'Y' THEN '2' ELSE '1' END) = @p_OPT1)
ORDER BY CUST_CODE, PACK_NO;
