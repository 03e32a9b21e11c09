-- Finproc_Rpt_FinanceLeaseCreditor (@sYear, @sPeriod, @sCompanyID, @sFromSubCat, @sToSubCat,
-- @bReturnResult): called by clsFinanceLeaseCreditor.gf_LoadReport(Rpt_FinanceLeaseCreditor) for
-- the report "Finance Lease Creditor" (Rpt_FinanceLeaseCreditor.rdlc). The caller asks for sub
-- categories '1' to 'zzz...' (every one) for All and Range, and for one sub category for Specific;
-- for Range it then drops the rows outside the chosen sub categories by SubCategoryID.
-- One row for each sub category, item, expenditure type (DataType QUALIFYING or NONQUALIFYING)
-- and code type (CodeType PRINCIPAL or INTERESTSUSPEND) of M_FinanceLeaseCreditor with entries in
-- @sYear up to period @sPeriod or in the closing rows (FiscalMonth 99) of the previous year, in
-- sub category description, item, type and code type order: the balance brought forward (additions
-- + historical adjustment - repayments - settlements of the previous year's closing rows, as the
-- Finance Lease Creditor screen takes it), the historical adjustment, additions, repayments and
-- settlements of the year to the period and the balance carried forward (brought forward +
-- historical adjustment + additions - repayments - settlements).
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Summary AS (
    SELECT F.SubCategoryID, F.ItemDescription, F.DataType, F.CodeType,
           SUM(CASE WHEN F.FiscalYear = @sYear THEN 0 ELSE IFNULL(F.Addition, 0) + IFNULL(F.HistoricalAdjustment, 0)
                                                           - IFNULL(F.Repayment, 0) - IFNULL(F.Settlement, 0) END) AS BalanceBF,
           SUM(CASE WHEN F.FiscalYear = @sYear THEN IFNULL(F.HistoricalAdjustment, 0) ELSE 0 END) AS HistoricalAdjustment,
           SUM(CASE WHEN F.FiscalYear = @sYear THEN IFNULL(F.Addition, 0) ELSE 0 END) AS Addition,
           SUM(CASE WHEN F.FiscalYear = @sYear THEN IFNULL(F.Repayment, 0) ELSE 0 END) AS Repayment,
           SUM(CASE WHEN F.FiscalYear = @sYear THEN IFNULL(F.Settlement, 0) ELSE 0 END) AS Settlement
    FROM M_FinanceLeaseCreditor F, Co
    WHERE F.CompanyID = @sCompanyID
      AND ((F.FiscalYear = @sYear AND CAST(F.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER))
           OR (F.FiscalYear = Co.PrevYear AND CAST(F.FiscalMonth AS INTEGER) = 99))
      AND F.SubCategoryID BETWEEN IFNULL(@sFromSubCat, F.SubCategoryID) AND IFNULL(@sToSubCat, F.SubCategoryID)
    GROUP BY F.SubCategoryID, F.ItemDescription, F.DataType, F.CodeType
)
SELECT S.SubCategoryID, C.Description AS SubCategory, S.ItemDescription, S.DataType, S.CodeType,
       CAST(S.BalanceBF AS REAL) AS BalanceBF, CAST(S.HistoricalAdjustment AS REAL) AS HistoricalAdjustment,
       CAST(S.Addition AS REAL) AS Addition, CAST(S.Repayment AS REAL) AS Repayment, CAST(S.Settlement AS REAL) AS Settlement,
       CAST(S.BalanceBF + S.HistoricalAdjustment + S.Addition - S.Repayment - S.Settlement AS REAL) AS BalanceCF
FROM Summary S
LEFT JOIN M_SubCategory C ON C.SubCategoryID = S.SubCategoryID AND C.CompanyID = @sCompanyID
ORDER BY C.Description, S.ItemDescription, S.DataType DESC, S.CodeType;
