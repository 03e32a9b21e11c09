-- Finproc_Rpt_EquityComponents_Summary_Movement (@sYear, @sPeriod, @sCompanyID, @bReturnResult):
-- called by clsReport.gf_LoadReport(Rpt_EquityMovementDetailsSummary) (clsReport.vb) for the
-- report "Deferred taxation movement summary" (Rpt_EquityMovementDetailsSummary.rdlc). The
-- deferred taxation movement of the equity components entered for period @sPeriod of @sYear,
-- summed for each kind of component (GroupType, an income component of M_SystemParameter
-- INCOMECOM), in kind order: the temporary differences brought forward, of the historical
-- adjustment and carried forward and their movement, the deferred tax liabilities on them and
-- their movement, the effect of the change in tax rate, the income component and its liability,
-- and the liability taken to equity, each worked out for a component as
-- Finproc_Rpt_EquityComponents_Movement does.
WITH Item AS (
    SELECT M.ItemDescription, M.GroupType, M.FiscalYear, M.FiscalMonth,
           IFNULL(M.PreviousYearTaxRate, 0) AS PrevRate, IFNULL(M.CurrentYearTaxRate, 0) AS CurRate,
           IFNULL(M.LessIncomeComponent, 0) AS IncomeComponent,
           IFNULL(H.CarryAmount, 0) AS HACarry, IFNULL(H.TaxBase, 0) AS HATaxBase,
           IFNULL(F.CarryAmount, 0) AS CFCarry, IFNULL(F.TaxBase, 0) AS CFTaxBase,
           IFNULL(B.CarryAmount, 0) AS BFCarry, IFNULL(B.TaxBase, 0) AS BFTaxBase
    FROM Trx_EquityComponents_Main M
    LEFT JOIN Trx_EquityComponents_Details H ON H.CompanyID = M.CompanyID AND H.FiscalYear = M.FiscalYear
         AND H.FiscalMonth = M.FiscalMonth AND H.ItemDescription = M.ItemDescription AND H.CodeType = 'HA'
    LEFT JOIN Trx_EquityComponents_Details F ON F.CompanyID = M.CompanyID AND F.FiscalYear = M.FiscalYear
         AND F.FiscalMonth = M.FiscalMonth AND F.ItemDescription = M.ItemDescription AND F.CodeType = 'CF'
    LEFT JOIN Trx_EquityComponents_Details B ON B.rowid =
         (SELECT D.rowid FROM Trx_EquityComponents_Details D
          WHERE D.CompanyID = M.CompanyID AND D.ItemDescription = M.ItemDescription AND D.CodeType = 'CF'
            AND (CAST(D.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
                 OR (D.FiscalYear = @sYear AND CAST(D.FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)))
          ORDER BY CAST(D.FiscalYear AS INTEGER) DESC, CAST(D.FiscalMonth AS INTEGER) DESC LIMIT 1)
    WHERE M.CompanyID = @sCompanyID AND M.FiscalYear = @sYear AND CAST(M.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
      
),
Diff AS (
    SELECT I.*, I.BFCarry - I.BFTaxBase AS BFTemp, I.HACarry - I.HATaxBase AS HATemp, I.CFCarry - I.CFTaxBase AS CFTemp
    FROM Item I
),
Tax AS (
    SELECT D.*, D.BFTemp * D.PrevRate / 100.0 AS BFLiability, D.HATemp * D.PrevRate / 100.0 AS HALiability,
           D.CFTemp * D.CurRate / 100.0 AS CFLiability,
           (D.PrevRate - D.CurRate) / 100.0 * (D.HATemp + D.BFTemp) AS ChangeInTaxRate,
           D.IncomeComponent * D.CurRate / 100.0 AS IncomeComponentLiability
    FROM Diff D
)
SELECT T.GroupType, P.Description AS GroupDescription, @sYear AS FiscalYear, @sPeriod AS FiscalMonth,
       CAST(SUM(T.BFTemp) AS REAL) AS BFTemporaryDifference, CAST(SUM(T.HATemp) AS REAL) AS HATemporaryDifference,
       CAST(SUM(T.CFTemp) AS REAL) AS CFTemporaryDifference,
       CAST(SUM(T.CFTemp - T.HATemp - T.BFTemp) AS REAL) AS MovementTemporaryDifference,
       CAST(SUM(T.BFLiability) AS REAL) AS BFLiability, CAST(SUM(T.HALiability) AS REAL) AS HALiability,
       CAST(SUM(T.CFLiability) AS REAL) AS CFLiability,
       CAST(SUM(T.CFLiability - T.HALiability - T.BFLiability) AS REAL) AS MovementLiability,
       CAST(SUM(T.ChangeInTaxRate) AS REAL) AS ChangeInTaxRate,
       CAST(SUM(T.IncomeComponent) AS REAL) AS IncomeComponent, CAST(SUM(T.IncomeComponentLiability) AS REAL) AS IncomeComponentLiability,
       CAST(SUM(T.CFLiability - T.HALiability - T.BFLiability + T.ChangeInTaxRate + T.IncomeComponentLiability) AS REAL) AS EquityComponentLiability
FROM Tax T
LEFT JOIN M_SystemParameter P ON P.ParameterID = T.GroupType
GROUP BY T.GroupType, P.Description
ORDER BY T.GroupType;
