-- Finproc_Rpt_CurrentTaxationLiabilities (@sYear, @sPeriod, @sCompanyID, @bReturnResult): called by
-- clsReport.gf_LoadReport(Rpt_CurrentTaxationLiabilities) (clsReport.vb) for the report "Current
-- Taxation Liabilities / (Assets)" (Rpt_CurrentTaxationLiabilities.rdlc, Schedule Q). The movement
-- of the current tax liability (an asset is negative) for @sYear up to period @sPeriod, one line a
-- row in LineNo order, each amount with its sign, the last line being the sum of those above it:
--   balance brought forward: the closing row (FiscalMonth 99) of the previous year of
--     Trx_GeneralValue TAXLIABILITIES;
--   historical adjustment: Trx_GeneralValue TAXLIABILITIES of the periods;
--   current year provision: tax at the statutory rate on the chargeable income, none on a loss;
--   under/(over) provision of the previous year (Trx_UnderOverProvision PROVISIONTAXATION);
--   tax deducted at source from non-business income (Trx_NonBusinessIncome.TaxAtSource, negative);
--   payment/(recovery) of tax (Trx_UnderOverProvision PAYMENTRECOVERY, a payment negative);
-- as the Current Taxation Liabilities/(Assets) screen adds them up. No row when nothing is
-- entered for the year to the period.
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
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Per AS (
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
    SELECT IFNULL((SELECT SUM(IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G, Co
                   WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = Co.PrevYear AND G.Code = 'TAXLIABILITIES'
                     AND CAST(G.FiscalMonth AS INTEGER) = 99), 0) AS BalanceBF,
           IFNULL((SELECT SUM(IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G INNER JOIN Per ON CAST(G.FiscalMonth AS INTEGER) = Per.Period
                   WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code = 'TAXLIABILITIES'), 0) AS HistoricalAdjustment,
           IFNULL((SELECT SUM(IFNULL(U.Amount, 0)) FROM Trx_UnderOverProvision U INNER JOIN Per ON CAST(U.FiscalMonth AS INTEGER) = Per.Period
                   WHERE U.CompanyID = @sCompanyID AND U.FiscalYear = @sYear AND U.GroupType = 'PROVISIONTAXATION'), 0) AS UnderOver,
           IFNULL((SELECT SUM(IFNULL(N.TaxAtSource, 0)) FROM Trx_NonBusinessIncome N INNER JOIN Per ON CAST(N.FiscalMonth AS INTEGER) = Per.Period
                   WHERE N.CompanyID = @sCompanyID AND N.FiscalYear = @sYear), 0) AS TaxAtSource,
           IFNULL((SELECT SUM(IFNULL(U.Amount, 0)) FROM Trx_UnderOverProvision U INNER JOIN Per ON CAST(U.FiscalMonth AS INTEGER) = Per.Period
                   WHERE U.CompanyID = @sCompanyID AND U.FiscalYear = @sYear AND U.GroupType = 'PAYMENTRECOVERY'), 0) AS PaymentRecovery
),
Line AS (
    SELECT 1 AS LineNo, 'Balance Brought Forward' AS Description, BalanceBF AS Amount FROM Other
    UNION ALL SELECT 2, 'Historical Adjustment', HistoricalAdjustment FROM Other
    UNION ALL SELECT 3, 'Current Year Provision', MAX(Chargeable, 0) * Rate / 100.0 FROM Income
    UNION ALL SELECT 4, 'Under/(Over) Provision in Previous Year', UnderOver FROM Other
    UNION ALL SELECT 5, 'Tax Deducted at Source', -TaxAtSource FROM Other
    UNION ALL SELECT 6, 'Payment/(Recovery) of Taxation', -PaymentRecovery FROM Other
)
SELECT @sYear AS FiscalYear, @sPeriod AS FiscalMonth, L.LineNo, L.Description, CAST(IFNULL(L.Amount, 0) AS REAL) AS Amount
FROM Line L
WHERE EXISTS (SELECT 1 FROM Per) AND ((SELECT Entered FROM Income) OR EXISTS (SELECT 1 FROM Other WHERE BalanceBF <> 0 OR HistoricalAdjustment <> 0 OR UnderOver <> 0 OR TaxAtSource <> 0 OR PaymentRecovery <> 0))
UNION ALL
SELECT @sYear, @sPeriod, 7, 'Balance Carried Forward', CAST(IFNULL(SUM(L.Amount), 0) AS REAL)
FROM Line L
HAVING EXISTS (SELECT 1 FROM Per) AND ((SELECT Entered FROM Income) OR EXISTS (SELECT 1 FROM Other WHERE BalanceBF <> 0 OR HistoricalAdjustment <> 0 OR UnderOver <> 0 OR TaxAtSource <> 0 OR PaymentRecovery <> 0))
ORDER BY 3;
