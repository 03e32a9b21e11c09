-- Finproc_Trx_CapitalAllowances_Details_Computation (@sCompanyID, @sYear, @sMonth, @sItemNo,
-- @sSubCategoryID, @sHeader, @sTransactionType; OUTPUT @sResBF, @sQlyBF): called by
-- clsCapitalAllowanceDetails.vb retrieveFormRecord whenever the Capital Allowance Detail screen
-- shows a period of an item; the screen shows both as the balances brought forward into the
-- period (and refuses a disposal above them plus the period's additions).
--   sQlyBF = qualifying expenditure brought forward: historical adjustment + additions - disposal
--            of the item's EXPENDITURE rows of the periods of @sYear before @sMonth, and of its
--            closing row (FiscalMonth 99) of the previous year.
--   sResBF = residual expenditure brought forward: the same of its RESIDUAL rows (the closing row
--            of a year holds what is left after that year's allowances).
-- The item is @sItemNo (its header and description); in the previous year it is the item of the
-- same sub category, header and description. 0 when the item has nothing before the period. A
-- company that keeps one transaction a year (@sTransactionType YEAR) enters everything in its last
-- period, so the same rule gives it the closing row alone.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear,
           (SELECT D.Description FROM Trx_CapitalAllowance_Detail D
            WHERE D.CompanyID = @sCompanyID AND D.ItemNo = @sItemNo) AS Description
),
Rows_ AS (
    SELECT S.DataType, IFNULL(S.HistoricalAdjustment, 0) + IFNULL(S.Additions, 0) - IFNULL(S.Disposal, 0) AS Amount
    FROM Trx_CapitalAllowance_SubDetail S, Co
    WHERE S.CompanyID = @sCompanyID AND S.ItemNo = @sItemNo AND S.FiscalYear = @sYear
      AND CAST(S.FiscalMonth AS INTEGER) < CAST(@sMonth AS INTEGER)
    UNION ALL
    SELECT S.DataType, IFNULL(S.HistoricalAdjustment, 0) + IFNULL(S.Additions, 0) - IFNULL(S.Disposal, 0)
    FROM Trx_CapitalAllowance_Main M
    INNER JOIN Trx_CapitalAllowance_Detail D ON D.TrxID = M.TrxID AND D.CompanyID = M.CompanyID
    INNER JOIN Trx_CapitalAllowance_SubDetail S ON S.TrxID = D.TrxID AND S.ItemNo = D.ItemNo AND S.CompanyID = D.CompanyID
    , Co
    WHERE M.CompanyID = @sCompanyID AND M.FiscalYear = Co.PrevYear AND CAST(M.FiscalMonth AS INTEGER) = 99
      AND CAST(S.FiscalMonth AS INTEGER) = 99 AND M.SubCategoryID = @sSubCategoryID
      AND IFNULL(M.Header, '') = IFNULL(@sHeader, '') AND D.Description = Co.Description
)
SELECT CAST(IFNULL((SELECT SUM(Amount) FROM Rows_ WHERE DataType = 'RESIDUAL'), 0) AS REAL) AS sResBF,
       CAST(IFNULL((SELECT SUM(Amount) FROM Rows_ WHERE DataType = 'EXPENDITURE'), 0) AS REAL) AS sQlyBF;
