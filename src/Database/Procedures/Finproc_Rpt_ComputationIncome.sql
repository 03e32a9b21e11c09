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
Sums AS (
    SELECT IFNULL(SUM(V.PL), 0) AS PL, IFNULL(SUM(V.B1), 0) AS B1, IFNULL(SUM(V.B2), 0) AS B2, IFNULL(SUM(V.B3), 0) AS B3,
           IFNULL(SUM(V.C), 0) AS C, IFNULL(SUM(V.D), 0) AS D, IFNULL(SUM(V.E), 0) AS E, IFNULL(SUM(V.AdjustedIncome), 0) AS Adjusted,
           IFNULL(SUM(V.CA), 0) AS CA, IFNULL(SUM(V.IBA), 0) AS IBA, IFNULL(SUM(V.StatutoryIncome), 0) AS Statutory,
           IFNULL(SUM(V.IAA), 0) AS IAA, IFNULL(SUM(V.IAAD), 0) AS IAAD, IFNULL(SUM(V.RA), 0) AS RA, IFNULL(SUM(V.RAD), 0) AS RAD,
           IFNULL(SUM(V.ITA), 0) AS ITA, IFNULL(SUM(V.ITAD), 0) AS ITAD, IFNULL(SUM(V.AggregateIncome), 0) AS Aggregate,
           IFNULL(MAX(V.Entries), 0) AS Entries
    FROM Select_PeriodIncome V
    WHERE V.CompanyID = @sCompanyID AND V.FiscalYear = @sYear AND V.Period BETWEEN 1 AND CAST(@sPeriod AS INTEGER)
),
Claim AS (
    SELECT COUNT(*) AS Claims, IFNULL(SUM(IFNULL(R.Amount, 0)), 0) AS GR FROM Trx_GroupRelief R
    WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = @sYear AND R.GroupReliefType = 'CLAIM'
),
Income AS (
    SELECT S.*, C.GR, S.Aggregate - C.GR AS Chargeable, S.Entries OR C.Claims > 0 AS Entered,
           IFNULL((SELECT R.AboveTaxRate FROM M_TaxRate R WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = @sYear), 0) AS Rate
    FROM Sums S, Claim C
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
