-- Finproc_Rpt_EquityComponents_Movement (@sYear, @sPeriod, @sCompanyID, @sFromItemDesc,
-- @sToItemDesc, @bReturnResult): called by clsEquityComponent.gf_LoadReport(Rpt_EquityMovement) for
-- the reports "Deferred Taxation Movement - Equity Components (Detail)" (Rpt_EquityMovement.rdlc)
-- and "(Summary)" (Rpt_EquityMovementSummary.rdlc), which lay out the same rows. One row for each
-- equity component (Trx_EquityComponents_Main) entered for period @sPeriod of @sYear whose item
-- description lies from @sFromItemDesc to @sToItemDesc (every item when a bound is left out), in
-- item order, with the figures the Equity Components screen works out: the carrying amount, tax
-- base and temporary difference (carrying amount - tax base) brought forward (the latest CF row of
-- the item before the period), of the historical adjustment (HA row) and carried forward (CF row);
-- the movement of the temporary difference (carried forward - historical adjustment - brought
-- forward); the deferred tax liability on each (brought forward and historical adjustment at the
-- previous year's rate, carried forward at the current year's rate, rates in percent) and its
-- movement; the effect of the change in tax rate ((previous - current rate) x (historical
-- adjustment + brought forward temporary differences)); the income component and its liability at
-- the current rate; and the liability taken to equity (movement + change in rate + income component).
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
      AND M.ItemDescription BETWEEN IFNULL(@sFromItemDesc, M.ItemDescription) AND IFNULL(@sToItemDesc, M.ItemDescription)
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
SELECT T.ItemDescription, T.GroupType, P.Description AS GroupDescription, T.FiscalYear, T.FiscalMonth,
       CAST(T.PrevRate AS REAL) AS PreviousYearTaxRate, CAST(T.CurRate AS REAL) AS CurrentYearTaxRate,
       CAST(T.BFCarry AS REAL) AS BFCarryAmount, CAST(T.BFTaxBase AS REAL) AS BFTaxBase, CAST(T.BFTemp AS REAL) AS BFTemporaryDifference,
       CAST(T.HACarry AS REAL) AS HACarryAmount, CAST(T.HATaxBase AS REAL) AS HATaxBase, CAST(T.HATemp AS REAL) AS HATemporaryDifference,
       CAST(T.CFCarry AS REAL) AS CFCarryAmount, CAST(T.CFTaxBase AS REAL) AS CFTaxBase, CAST(T.CFTemp AS REAL) AS CFTemporaryDifference,
       CAST(T.CFTemp - T.HATemp - T.BFTemp AS REAL) AS MovementTemporaryDifference,
       CAST(T.BFLiability AS REAL) AS BFLiability, CAST(T.HALiability AS REAL) AS HALiability, CAST(T.CFLiability AS REAL) AS CFLiability,
       CAST(T.CFLiability - T.HALiability - T.BFLiability AS REAL) AS MovementLiability,
       CAST(T.ChangeInTaxRate AS REAL) AS ChangeInTaxRate,
       CAST(T.IncomeComponent AS REAL) AS IncomeComponent, CAST(T.IncomeComponentLiability AS REAL) AS IncomeComponentLiability,
       CAST(T.CFLiability - T.HALiability - T.BFLiability + T.ChangeInTaxRate + T.IncomeComponentLiability AS REAL) AS EquityComponentLiability
FROM Tax T
LEFT JOIN M_SystemParameter P ON P.ParameterID = T.GroupType
ORDER BY T.ItemDescription;
