-- Finproc_Process_ErrorReport (@sYear, @sPeriod, @sCompanyID, @bReturnResult): called by
-- clsErrorReport.GenerateReport (clsErrorReport.vb) when Generate is pressed on the Error Report
-- screen (T_ErrorReport), always with @bReturnResult 1. For period @sPeriod of @sYear it sets,
-- for each sub category, what the qualifying expenditure schedules hold against what the capital
-- allowance schedules hold, and returns four tables that the screen shows in three tabs:
--   1. additions: QlyAddition = qualifying additions at cost (M_QualifyingAndNon_Main, CodeType
--      CSR), Transfer = qualifying transfers in at cost (M_QualifyingAndNon_Details),
--      ResAdditions = residual expenditure added to the capital allowance items
--      (Trx_CapitalAllowance_SubDetail RESIDUAL), FinLeaseCrs = qualifying principal added to the
--      finance lease creditors (M_FinanceLeaseCreditor PRINCIPAL);
--      TotDiff = QlyAddition + Transfer - ResAdditions - FinLeaseCrs.
--   2. cost of disposals: QlyDisposal = qualifying disposals at cost (M_QualifyingAndNon_Main
--      CSR), ResDisposal = qualifying expenditure disposed of in the capital allowance items
--      (SubDetail EXPENDITURE); TotDiff = QlyDisposal - ResDisposal.
--   3. residual of disposals: QlyDisposal = qualifying tax written down value of the assets
--      disposed of (Trx_BalanceAllowanceCharges_Details), LesaseBal = qualifying principal still
--      owed on the finance lease items disposed of (the creditor balance of the item at the end
--      of the period before its settlement in the period), ResDisposal = residual expenditure
--      disposed of in the capital allowance items (SubDetail RESIDUAL), FinSettlement =
--      qualifying principal settled on disposal (Trx_FinanceLeaseRepayment_Details of DISPOSAL
--      payments); TotDiff = QlyDisposal - LesaseBal - ResDisposal + FinSettlement.
--   4. the capital allowance summary of the period (Trx_TaxWrittenDown): DataType, Additions,
--      Disposal, which the screen sets against the totals of the three tabs.
-- A sub category is listed in a tab when one of its amounts there is not zero. The first three
-- tables start with CompanyID, FiscalYear, FiscalMonth, MainCategoryId, SubCategoryID,
-- MainCategoryDesc, SubCategoryDesc: the screen opens the schedule of a clicked amount by its
-- column position (7 to 10).
DROP TABLE IF EXISTS temp.ER_Amount;

CREATE TEMP TABLE ER_Amount AS
SELECT S.CategoryID AS MainCategoryId, S.SubCategoryID, M.Description AS MainCategoryDesc,
       S.Description AS SubCategoryDesc,
       CAST(IFNULL((SELECT SUM(Q.Addition) FROM M_QualifyingAndNon_Main Q
                    WHERE Q.CompanyID = @sCompanyID AND Q.FiscalYear = @sYear AND CAST(Q.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
                      AND Q.SubCategoryID = S.SubCategoryID AND Q.DataType = 'QUALIFYING' AND Q.CodeType = 'CSR'), 0) AS REAL) AS QlyAddition,
       CAST(IFNULL((SELECT SUM(T.Amount) FROM M_QualifyingAndNon_Details T
                    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear AND CAST(T.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
                      AND T.ToSubCategoryID = S.SubCategoryID AND T.ToType = 'QUALIFYING' AND T.CodeType = 'CSR'), 0) AS REAL) AS Transfer,
       CAST(IFNULL((SELECT SUM(C.Additions) FROM Trx_CapitalAllowance_SubDetail C
                    WHERE C.CompanyID = @sCompanyID AND C.FiscalYear = @sYear AND CAST(C.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
                      AND C.SubCategoryID = S.SubCategoryID AND C.DataType = 'RESIDUAL'), 0) AS REAL) AS ResAdditions,
       CAST(IFNULL((SELECT SUM(F.Addition) FROM M_FinanceLeaseCreditor F
                    WHERE F.CompanyID = @sCompanyID AND F.FiscalYear = @sYear AND CAST(F.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
                      AND F.SubCategoryID = S.SubCategoryID AND F.DataType = 'QUALIFYING' AND F.CodeType = 'PRINCIPAL'), 0) AS REAL) AS FinLeaseCrs,
       CAST(IFNULL((SELECT SUM(Q.Disposal) FROM M_QualifyingAndNon_Main Q
                    WHERE Q.CompanyID = @sCompanyID AND Q.FiscalYear = @sYear AND CAST(Q.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
                      AND Q.SubCategoryID = S.SubCategoryID AND Q.DataType = 'QUALIFYING' AND Q.CodeType = 'CSR'), 0) AS REAL) AS QlyCostDisposal,
       CAST(IFNULL((SELECT SUM(C.Disposal) FROM Trx_CapitalAllowance_SubDetail C
                    WHERE C.CompanyID = @sCompanyID AND C.FiscalYear = @sYear AND CAST(C.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
                      AND C.SubCategoryID = S.SubCategoryID AND C.DataType = 'EXPENDITURE'), 0) AS REAL) AS ResCostDisposal,
       CAST(IFNULL((SELECT SUM(B.TWDV) FROM Trx_BalanceAllowanceCharges_Details B
                    WHERE B.CompanyID = @sCompanyID AND B.FiscalYear = @sYear AND CAST(B.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
                      AND B.SubCategoryID = S.SubCategoryID AND B.DataType = 'QUALIFYING'), 0) AS REAL) AS QlyDisposal,
       CAST(IFNULL((SELECT SUM(IFNULL(F.HistoricalAdjustment, 0) + IFNULL(F.Addition, 0) - IFNULL(F.Repayment, 0)
                               - CASE WHEN F.FiscalYear = @sYear AND CAST(F.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
                                      THEN 0 ELSE IFNULL(F.Settlement, 0) END)
                    FROM M_FinanceLeaseCreditor F
                    WHERE F.CompanyID = @sCompanyID AND F.SubCategoryID = S.SubCategoryID AND F.DataType = 'QUALIFYING' AND F.CodeType = 'PRINCIPAL'
                      AND F.ItemDescription IN (SELECT BM.Description FROM Trx_BalanceAllowanceCharges_Main BM
                                                INNER JOIN Trx_BalanceAllowanceCharges_Details BD ON BD.TrxID = BM.TrxID
                                                WHERE BM.CompanyID = @sCompanyID AND BM.SubCategoryID = S.SubCategoryID AND BD.FiscalYear = @sYear
                                                  AND CAST(BD.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER))
                      AND ((F.FiscalYear = @sYear AND CAST(F.FiscalMonth AS INTEGER) <> 99 AND CAST(F.FiscalMonth AS INTEGER) <= CAST(@sPeriod AS INTEGER))
                           OR (F.FiscalYear = (SELECT Y.FiscalYear FROM M_Year Y
                                               WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
                                               ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1)
                               AND CAST(F.FiscalMonth AS INTEGER) = 99))), 0) AS REAL) AS LesaseBal,
       CAST(IFNULL((SELECT SUM(C.Disposal) FROM Trx_CapitalAllowance_SubDetail C
                    WHERE C.CompanyID = @sCompanyID AND C.FiscalYear = @sYear AND CAST(C.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
                      AND C.SubCategoryID = S.SubCategoryID AND C.DataType = 'RESIDUAL'), 0) AS REAL) AS ResDisposal,
       CAST(IFNULL((SELECT SUM(RD.Principal) FROM Trx_FinanceLeaseRepayment_Details RD
                    INNER JOIN Trx_FinanceLeaseRepayment_Main RM ON RM.TrxID = RD.TrxID
                    WHERE RD.CompanyID = @sCompanyID AND RD.FiscalYear = @sYear AND CAST(RD.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
                      AND RD.SubCategoryID = S.SubCategoryID AND RD.DataType = 'QUALIFYING' AND RM.TypeOfPayment = 'DISPOSAL'), 0) AS REAL) AS FinSettlement
FROM M_SubCategory S
INNER JOIN M_MainCategory M ON M.CategoryID = S.CategoryID AND M.CompanyID = S.CompanyID
WHERE S.CompanyID = @sCompanyID;

SELECT @sCompanyID AS CompanyID, @sYear AS FiscalYear, @sPeriod AS FiscalMonth, MainCategoryId, SubCategoryID,
       MainCategoryDesc, SubCategoryDesc, QlyAddition, Transfer, ResAdditions, FinLeaseCrs,
       QlyAddition + Transfer - ResAdditions - FinLeaseCrs AS TotDiff
FROM ER_Amount WHERE QlyAddition <> 0 OR Transfer <> 0 OR ResAdditions <> 0 OR FinLeaseCrs <> 0
ORDER BY MainCategoryDesc, SubCategoryDesc;

SELECT @sCompanyID AS CompanyID, @sYear AS FiscalYear, @sPeriod AS FiscalMonth, MainCategoryId, SubCategoryID,
       MainCategoryDesc, SubCategoryDesc, QlyCostDisposal AS QlyDisposal, ResCostDisposal AS ResDisposal,
       QlyCostDisposal - ResCostDisposal AS TotDiff
FROM ER_Amount WHERE QlyCostDisposal <> 0 OR ResCostDisposal <> 0
ORDER BY MainCategoryDesc, SubCategoryDesc;

SELECT @sCompanyID AS CompanyID, @sYear AS FiscalYear, @sPeriod AS FiscalMonth, MainCategoryId, SubCategoryID,
       MainCategoryDesc, SubCategoryDesc, QlyDisposal, LesaseBal, ResDisposal, FinSettlement,
       QlyDisposal - LesaseBal - ResDisposal + FinSettlement AS TotDiff
FROM ER_Amount WHERE QlyDisposal <> 0 OR LesaseBal <> 0 OR ResDisposal <> 0 OR FinSettlement <> 0
ORDER BY MainCategoryDesc, SubCategoryDesc;

SELECT DataType, CAST(IFNULL(Additions, 0) AS REAL) AS Additions, CAST(IFNULL(Disposal, 0) AS REAL) AS Disposal
FROM Trx_TaxWrittenDown
WHERE CompanyID = @sCompanyID AND FiscalYear = @sYear AND CAST(FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER);

DROP TABLE temp.ER_Amount;
