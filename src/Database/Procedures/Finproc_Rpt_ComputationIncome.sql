-- Finproc_Rpt_ComputationIncome (@sYear, @sPeriod, @sCompanyID, @bReturnResult): called by
-- clsReport.gf_LoadReport(Rpt_ChargeableIncome) (clsReport.vb) for the report "Computation of
-- Chargeable Income" (Rpt_ComputationIncome.rdlc), and by its View button for the grid. The
-- computation for @sYear up to period @sPeriod, one line a row in LineNo order, each amount with
-- its sign (an amount taken off is negative), so that each total line is the sum of the lines
-- above it since the total before. No row when nothing is entered for the year to the period.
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
, Line AS (
    SELECT 1 AS LineNo, 'Profit/(Loss) Before Taxation' AS Description, PL AS Amount FROM Income
    UNION ALL SELECT 2, 'Add: Non-Deductible Expenses (Permanent Difference)', B1 FROM Income
    UNION ALL SELECT 3, 'Add: Non-Deductible Expenses (Temporary Difference)', B2 FROM Income
    UNION ALL SELECT 4, 'Add: Deferred Income (Temporary Difference)', B3 FROM Income
    UNION ALL SELECT 5, 'Less: Double Deduction Items/Non-Taxable Income', -C FROM Income
    UNION ALL SELECT 6, 'Less: Deferred Expenditures/Unrealised Gains', -D FROM Income
    UNION ALL SELECT 7, 'Less: Non-Business Income', -E FROM Income
    UNION ALL SELECT 8, 'Adjusted Income/(Loss)', Adjusted FROM Income
    UNION ALL SELECT 9, 'Less: Capital Allowance Utilised', -CA FROM Income
    UNION ALL SELECT 10, 'Less: Industrial Building Allowance Utilised', -IBA FROM Income
    UNION ALL SELECT 11, 'Statutory Income', Statutory FROM Income
    UNION ALL SELECT 12, 'Less: Industrial Adjustment Allowance Utilised', -(IAA + IAAD) FROM Income
    UNION ALL SELECT 13, 'Less: Reinvestment Allowance Utilised', -(RA + RAD) FROM Income
    UNION ALL SELECT 14, 'Less: Investment Tax Allowance Utilised', -(ITA + ITAD) FROM Income
    UNION ALL SELECT 15, 'Add: Non-Business Income', E FROM Income
    UNION ALL SELECT 16, 'Aggregate Income', Aggregate FROM Income
    UNION ALL SELECT 17, 'Less: Group Relief Claimed', -GR FROM Income
    UNION ALL SELECT 18, 'Chargeable Income', Chargeable FROM Income
)
SELECT @sYear AS FiscalYear, @sPeriod AS FiscalMonth, L.LineNo, L.Description, CAST(IFNULL(L.Amount, 0) AS REAL) AS Amount
FROM Line L
WHERE EXISTS (SELECT 1 FROM Per) AND (SELECT Entered FROM Income)
ORDER BY L.LineNo;
