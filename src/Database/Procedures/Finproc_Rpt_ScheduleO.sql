-- Finproc_Rpt_ScheduleO (@sYear, @sPeriod, @sCompanyID, @bReturnResult): called by
-- clsReport.gf_LoadReport(Rpt_Schedule0) (clsReport.vb) for the report "Reconciliation of Income Tax
-- Expenses" (Rpt_ScheduleO.rdlc, Schedule O), and by its View button for the grid and the Excel
-- export. The reconciliation of the accounting profit to the income tax expense for @sYear up to
-- period @sPeriod, one line a row in LineNo order: each line's amount, the tax rate it is taxed at
-- and its tax effect (amount x rate; the deferred tax assets not recognised and the under/(over)
-- provisions are tax already, taken as they are), the last line being the income tax expense, the
-- sum of the tax effects above it:
--   tax at the statutory rate on the profit/(loss) before taxation;
--   non-deductible expenses (B-1) and double deduction items/non-taxable income (C, negative);
--   incentive allowances utilised that are not recognised as deferred tax assets (industrial
--     adjustment, reinvestment and investment tax allowances, negative);
--   group relief claimed for the year (negative);
--   deferred tax assets not recognised (Trx_DefferedTaxAssets, historical adjustment + current amount);
--   under/(over) provision of current taxation in the previous year (Trx_UnderOverProvision
--     PROVISIONTAXATION) and of deferred taxation (Trx_GeneralValue UNDEROVER).
-- No row when nothing is entered for the year to the period.
-- The income of the year to the period is the sum over its periods 1 to @sPeriod (FiscalMonth
-- 99 left out):
--   adjusted income = profit/(loss) before taxation (Trx_GeneralValue PLBEFORETAX)
--     + non-deductible expenses, permanent difference (Schedule B-1)
--     + movement of non-deductible expenses, temporary difference (B-2), and of deferred income (B-3)
--     - double deduction items and non-taxable income (C)
--     - movement of deferred expenditures and unrealised gains (D)
--     - non-business income (E, taxed apart from the business),
--   as Finproc_Trx_CapitalAllowanceSummary_Computation and Finproc_Trx_GroupRelief_Computation
--   work it out (the movement of a temporary difference is its closing balance less its
--   historical adjustment less the closing balance it starts from: that of the period before, or,
--   for the first period and in a company that keeps one transaction a year, that of the last
--   period of the previous year);
--   statutory income = adjusted income - capital allowance and industrial building allowance
--     utilised (Trx_CapitalAllowanceSummary);
--   aggregate income = statutory income - industrial adjustment, reinvestment and investment tax
--     allowances utilised (each recognised as a deferred tax asset or not) + non-business income;
--   chargeable income = aggregate income - group relief claimed for the year (Trx_GroupRelief
--     CLAIM).
-- The tax rate is M_TaxRate.AboveTaxRate of @sYear, a percentage.
WITH Per AS (
    SELECT CAST(P.FiscalMonth AS INTEGER) AS Period FROM M_Period P
    WHERE P.CompanyID = @sCompanyID AND P.FiscalYear = @sYear
      AND CAST(P.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)
),
Income AS (
    SELECT * FROM Select_ChargeableIncome
    WHERE CompanyID = @sCompanyID AND FiscalYear = @sYear AND Period <= CAST(@sPeriod AS INTEGER)
    ORDER BY Period DESC LIMIT 1
)
, Other AS (
    SELECT IFNULL((SELECT SUM(IFNULL(A.HistoricalAdjustment, 0) + IFNULL(A.CurrentAmount, 0)) FROM Trx_DefferedTaxAssets A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
                   WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear), 0) AS DTA,
           IFNULL((SELECT SUM(IFNULL(U.Amount, 0)) FROM Trx_UnderOverProvision U INNER JOIN Per ON CAST(U.FiscalMonth AS INTEGER) = Per.Period
                   WHERE U.CompanyID = @sCompanyID AND U.FiscalYear = @sYear AND U.GroupType = 'PROVISIONTAXATION'), 0) AS CurrentUnderOver,
           IFNULL((SELECT SUM(IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G INNER JOIN Per ON CAST(G.FiscalMonth AS INTEGER) = Per.Period
                   WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code = 'UNDEROVER'), 0) AS DeferredUnderOver
),
Line AS (
    SELECT 1 AS LineNo, 'Profit/(Loss) Before Taxation' AS Description, PL AS Amount, Rate, PL * Rate / 100.0 AS TaxEffect FROM Income
    UNION ALL SELECT 2, 'Tax effect of non-deductible expenses', B1, Rate, B1 * Rate / 100.0 FROM Income
    UNION ALL SELECT 3, 'Tax effect of double deduction items/non-taxable income', -C, Rate, -C * Rate / 100.0 FROM Income
    UNION ALL SELECT 4, 'Tax effect of incentive allowances utilised (not recognised as deferred tax assets)', -(IAA + RA + ITA), Rate, -(IAA + RA + ITA) * Rate / 100.0 FROM Income
    UNION ALL SELECT 5, 'Tax effect of group relief claimed', -GR, Rate, -GR * Rate / 100.0 FROM Income
    UNION ALL SELECT 6, 'Deferred tax assets not recognised', DTA, NULL, DTA FROM Other
    UNION ALL SELECT 7, 'Under/(over) provision of current taxation in previous year', CurrentUnderOver, NULL, CurrentUnderOver FROM Other
    UNION ALL SELECT 8, 'Under/(over) provision of deferred taxation in previous year', DeferredUnderOver, NULL, DeferredUnderOver FROM Other
)
SELECT @sYear AS FiscalYear, @sPeriod AS FiscalMonth, L.LineNo, L.Description, CAST(IFNULL(L.Amount, 0) AS REAL) AS Amount,
       CAST(L.Rate AS REAL) AS TaxRate, CAST(IFNULL(L.TaxEffect, 0) AS REAL) AS TaxEffect
FROM Line L
WHERE EXISTS (SELECT 1 FROM Per) AND ((SELECT Entered FROM Income) OR EXISTS (SELECT 1 FROM Other WHERE DTA <> 0 OR CurrentUnderOver <> 0 OR DeferredUnderOver <> 0))
UNION ALL
SELECT @sYear, @sPeriod, 9, 'Income Tax Expense', NULL, NULL, CAST(IFNULL(SUM(L.TaxEffect), 0) AS REAL)
FROM Line L
HAVING EXISTS (SELECT 1 FROM Per) AND ((SELECT Entered FROM Income) OR EXISTS (SELECT 1 FROM Other WHERE DTA <> 0 OR CurrentUnderOver <> 0 OR DeferredUnderOver <> 0))
ORDER BY 3;
