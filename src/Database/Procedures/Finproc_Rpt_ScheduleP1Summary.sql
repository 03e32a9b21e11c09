-- Finproc_Rpt_ScheduleP1Summary (@sYear, @sPeriod, @sCompanyID, @bReturnResult, @bReturnEquity):
-- called by clsReport.gf_LoadReport(Rpt_DeferredTaxationSum) when Summary is chosen and by
-- clsReport.gf_LoadReport(Rpt_TaxationSummary), both with @bReturnEquity 0, for the report
-- "Deferred taxation movement (exclude equity component) - (Summary)" / "Deferred taxation movement
-- summary" (Rpt_ScheduleP1Summary.rdlc). The rows of Finproc_Rpt_ScheduleP1 summed for each
-- schedule (B-2, B-3, D, IAA, ITA, RA), in that order. With @bReturnEquity 1 a last row adds the
-- equity components (Trx_EquityComponents_Details: carrying amount - tax base of the latest CF row
-- before the year and in the year to the period, with the HA rows of the year), a liability.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Rate AS (
    SELECT IFNULL((SELECT R.AboveTaxRate FROM M_TaxRate R WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = @sYear), 0) AS CurRate,
           IFNULL((SELECT R.AboveTaxRate FROM M_TaxRate R, Co WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = Co.PrevYear),
                  IFNULL((SELECT R.AboveTaxRate FROM M_TaxRate R WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = @sYear), 0)) AS PrevRate
),
TD AS (
    SELECT 'B-2' AS Schedule, -1 AS Sign, T.* FROM Trx_NonDeductableExpensesTD T WHERE T.CompanyID = @sCompanyID
    UNION ALL
    SELECT 'B-3', -1, T.* FROM Trx_DeferredIncomeTD T WHERE T.CompanyID = @sCompanyID
    UNION ALL
    SELECT 'D', 1, T.* FROM Trx_ExpendituresUnrealizedGain T WHERE T.CompanyID = @sCompanyID
),
TDItem AS (
    SELECT DISTINCT TD.Schedule, TD.Sign, TD.AccCode FROM TD
    WHERE CAST(TD.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
       OR (TD.FiscalYear = @sYear AND CAST(TD.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER))
),
TDBal AS (
    SELECT I.Schedule, I.Sign, A.Description AS ItemDescription,
           IFNULL((SELECT X.ClosingBalance FROM TD X WHERE X.Schedule = I.Schedule AND X.AccCode = I.AccCode
                   AND CAST(X.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
                   ORDER BY CAST(X.FiscalYear AS INTEGER) DESC, CAST(X.FiscalMonth AS INTEGER) DESC LIMIT 1), 0) AS BF,
           IFNULL((SELECT SUM(IFNULL(X.HistoricalAdjustment, 0)) FROM TD X WHERE X.Schedule = I.Schedule AND X.AccCode = I.AccCode
                   AND X.FiscalYear = @sYear AND CAST(X.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)), 0) AS HA,
           (SELECT X.ClosingBalance FROM TD X WHERE X.Schedule = I.Schedule AND X.AccCode = I.AccCode
            AND X.FiscalYear = @sYear AND CAST(X.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)
            ORDER BY CAST(X.FiscalMonth AS INTEGER) DESC LIMIT 1) AS CFEntered
    FROM TDItem I LEFT JOIN M_AccCode A ON A.AccCode = I.AccCode AND A.CompanyID = @sCompanyID
),
Allow AS (
    SELECT 'IAA' AS Schedule, T.* FROM Trx_IndustrialAdjustmentAllowance_Deductible T WHERE T.CompanyID = @sCompanyID
    UNION ALL
    SELECT 'ITA', T.* FROM Trx_InvestmentTaxAllowance_Deductible T WHERE T.CompanyID = @sCompanyID
    UNION ALL
    SELECT 'RA', T.* FROM Trx_ReinvestmentAllowance_Deductible T WHERE T.CompanyID = @sCompanyID
),
AllowBal AS (
    SELECT A.Schedule, -1 AS Sign, '' AS ItemDescription,
           SUM(CASE WHEN A.FiscalYear = @sYear THEN 0 ELSE IFNULL(A.HistoricalAdjustment, 0) + IFNULL(A.CurrentYear, 0)
               + IFNULL(A.OtherAdjustment, 0) - IFNULL(A.AmountForfeithed, 0) - IFNULL(A.Utilised, 0) END) AS BF,
           SUM(CASE WHEN A.FiscalYear = @sYear THEN IFNULL(A.HistoricalAdjustment, 0) ELSE 0 END) AS HA,
           SUM(IFNULL(A.HistoricalAdjustment, 0) + IFNULL(A.CurrentYear, 0) + IFNULL(A.OtherAdjustment, 0)
               - IFNULL(A.AmountForfeithed, 0) - IFNULL(A.Utilised, 0)) AS CFEntered
    FROM Allow A, Co
    WHERE (A.FiscalYear = Co.PrevYear AND CAST(A.FiscalMonth AS INTEGER) = 99)
       OR (A.FiscalYear = @sYear AND CAST(A.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER))
    GROUP BY A.Schedule
),
Equity AS (
    SELECT 'EQUITY' AS Schedule, 1 AS Sign, E.ItemDescription,
           IFNULL((SELECT X.CarryAmount - X.TaxBase FROM Trx_EquityComponents_Details X
                   WHERE X.CompanyID = @sCompanyID AND X.ItemDescription = E.ItemDescription AND X.CodeType = 'CF'
                     AND CAST(X.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
                   ORDER BY CAST(X.FiscalYear AS INTEGER) DESC, CAST(X.FiscalMonth AS INTEGER) DESC LIMIT 1), 0) AS BF,
           IFNULL((SELECT SUM(X.CarryAmount - X.TaxBase) FROM Trx_EquityComponents_Details X
                   WHERE X.CompanyID = @sCompanyID AND X.ItemDescription = E.ItemDescription AND X.CodeType = 'HA'
                     AND X.FiscalYear = @sYear AND CAST(X.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)), 0) AS HA,
           (SELECT X.CarryAmount - X.TaxBase FROM Trx_EquityComponents_Details X
            WHERE X.CompanyID = @sCompanyID AND X.ItemDescription = E.ItemDescription AND X.CodeType = 'CF'
              AND X.FiscalYear = @sYear AND CAST(X.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)
            ORDER BY CAST(X.FiscalMonth AS INTEGER) DESC LIMIT 1) AS CFEntered
    FROM (SELECT DISTINCT D.ItemDescription FROM Trx_EquityComponents_Details D
          WHERE D.CompanyID = @sCompanyID AND (CAST(D.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
                OR (D.FiscalYear = @sYear AND CAST(D.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)))) E
    WHERE CAST(IFNULL(@bReturnEquity, 0) AS INTEGER) = 1
),
Bal AS (
    SELECT Schedule, Sign, ItemDescription, BF, HA, IFNULL(CFEntered, BF + HA) AS CF FROM TDBal
    UNION ALL
    SELECT Schedule, Sign, ItemDescription, BF, HA, CFEntered FROM AllowBal
    UNION ALL
    SELECT Schedule, Sign, ItemDescription, BF, HA, IFNULL(CFEntered, BF + HA) FROM Equity
),
Line AS (
    SELECT B.*, CASE B.Schedule
                    WHEN 'B-2' THEN 'Non-Deductible Expenses (Temporary Difference)'
                    WHEN 'B-3' THEN 'Deferred Income (Temporary Difference)'
                    WHEN 'D' THEN 'Deferred Expenditures/Unrealised Gains'
                    WHEN 'IAA' THEN 'Industrial Adjustment Allowance (Recognized as Deferred Tax Assets)'
                    WHEN 'ITA' THEN 'Investment Tax Allowance (Recognized as Deferred Tax Assets)'
                    WHEN 'RA' THEN 'Reinvestment Allowance (Recognized as Deferred Tax Assets)'
                    ELSE 'Equity Components' END AS ScheduleDescription,
           CASE B.Schedule WHEN 'B-2' THEN 1 WHEN 'B-3' THEN 2 WHEN 'D' THEN 3 WHEN 'IAA' THEN 4 WHEN 'ITA' THEN 5 WHEN 'RA' THEN 6 ELSE 7 END AS Seq,
           R.PrevRate, R.CurRate,
           B.Sign * B.BF * R.PrevRate / 100.0 AS TaxBF, B.Sign * B.CF * R.CurRate / 100.0 AS TaxCF
    FROM Bal B, Rate R
)
SELECT L.Schedule, L.ScheduleDescription,
       CAST(SUM(L.BF) AS REAL) AS TemporaryDifferenceBF, CAST(SUM(L.HA) AS REAL) AS HistoricalAdjustment,
       CAST(SUM(L.CF - L.BF - L.HA) AS REAL) AS Movement, CAST(SUM(L.CF) AS REAL) AS TemporaryDifferenceCF,
       CAST(MAX(L.PrevRate) AS REAL) AS PreviousYearTaxRate, CAST(MAX(L.CurRate) AS REAL) AS CurrentYearTaxRate,
       CAST(SUM(L.TaxBF) AS REAL) AS DeferredTaxBF, CAST(SUM(L.TaxCF - L.TaxBF) AS REAL) AS DeferredTaxMovement,
       CAST(SUM(L.TaxCF) AS REAL) AS DeferredTaxCF
FROM Line L
GROUP BY L.Seq, L.Schedule, L.ScheduleDescription
ORDER BY L.Seq;
