-- Finproc_Trx_CurrentTaxLiabilities_Computation (@sCompanyID, @sYear, @sPeriod; OUTPUT
-- @nCurrentProvision, @nTaxAtSource, @nPaymentRecovery, @nUnderOver, @nBalanceBF): called by
-- clsCurrentTaxLiabilities.vb gf_RetrieveRecord when the Current Taxation Liabilities/(Assets)
-- (Schedule Q) screen opens a period of @sYear. The caller shows the values and adds them up, each
-- with its sign (an asset is negative): total = nBalanceBF + historical adjustment (the period's
-- Trx_GeneralValue TAXLIABILITIES, entered in the first period), balance carried forward = total +
-- nCurrentProvision + nUnderOver + nTaxAtSource + nPaymentRecovery. For the year to period
-- @sPeriod, as Finproc_Rpt_CurrentTaxationLiabilities works out its lines:
--   nBalanceBF = the closing row (FiscalMonth 99) of the previous year of TAXLIABILITIES, plus the
--     historical adjustments of the periods before @sPeriod;
--   nCurrentProvision = the tax on the chargeable income of the year to the period at the tax
--     rate of the year (M_TaxRate.AboveTaxRate, a percentage), none on a loss;
--   nUnderOver = the under/(over) provision of the previous year's tax (Trx_UnderOverProvision
--     PROVISIONTAXATION);
--   nTaxAtSource = the tax deducted at source from non-business income (Trx_NonBusinessIncome
--     TaxAtSource), negative;
--   nPaymentRecovery = the payments/(recoveries) of tax (Trx_UnderOverProvision PAYMENTRECOVERY), a
--     payment negative.
-- The chargeable income of the year to the period, the sum over its periods 1 to @sPeriod, is the
-- aggregate income (AggregateIncome of the view Select_PeriodIncome) less the group relief
-- claimed in the year (Trx_GroupRelief CLAIM), as Finproc_Rpt_ComputationIncome works it out.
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
Tax AS (
    SELECT IFNULL((SELECT SUM(V.AggregateIncome) FROM Select_PeriodIncome V WHERE V.CompanyID = @sCompanyID AND V.FiscalYear = @sYear
                   AND V.Period BETWEEN 1 AND CAST(@sPeriod AS INTEGER)), 0)
           - IFNULL((SELECT SUM(IFNULL(R.Amount, 0)) FROM Trx_GroupRelief R
                     WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = @sYear AND R.GroupReliefType = 'CLAIM'), 0) AS Chargeable,
           IFNULL((SELECT R.AboveTaxRate FROM M_TaxRate R WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = @sYear), 0) AS Rate,
           IFNULL((SELECT SUM(IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G, Co
                   WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = Co.PrevYear AND G.Code = 'TAXLIABILITIES'
                     AND CAST(G.FiscalMonth AS INTEGER) = 99), 0)
         + IFNULL((SELECT SUM(IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G
                   WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code = 'TAXLIABILITIES'
                     AND CAST(G.FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS BalanceBF,
           IFNULL((SELECT SUM(IFNULL(U.Amount, 0)) FROM Trx_UnderOverProvision U INNER JOIN Per ON CAST(U.FiscalMonth AS INTEGER) = Per.Period
                   WHERE U.CompanyID = @sCompanyID AND U.FiscalYear = @sYear AND U.GroupType = 'PROVISIONTAXATION'), 0) AS UnderOver,
           IFNULL((SELECT SUM(IFNULL(N.TaxAtSource, 0)) FROM Trx_NonBusinessIncome N INNER JOIN Per ON CAST(N.FiscalMonth AS INTEGER) = Per.Period
                   WHERE N.CompanyID = @sCompanyID AND N.FiscalYear = @sYear), 0) AS TaxAtSource,
           IFNULL((SELECT SUM(IFNULL(U.Amount, 0)) FROM Trx_UnderOverProvision U INNER JOIN Per ON CAST(U.FiscalMonth AS INTEGER) = Per.Period
                   WHERE U.CompanyID = @sCompanyID AND U.FiscalYear = @sYear AND U.GroupType = 'PAYMENTRECOVERY'), 0) AS PaymentRecovery
)
SELECT CAST(MAX(Chargeable, 0) * Rate / 100.0 AS REAL) AS nCurrentProvision, CAST(-TaxAtSource AS REAL) AS nTaxAtSource,
       CAST(-PaymentRecovery AS REAL) AS nPaymentRecovery, CAST(UnderOver AS REAL) AS nUnderOver, CAST(BalanceBF AS REAL) AS nBalanceBF
FROM Tax;
