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
-- aggregate income (worked out as in Finproc_Trx_BusinessLosses_Computation) less the group relief
-- claimed in the year (Trx_GroupRelief CLAIM), as Finproc_Rpt_ComputationIncome works it out.
WITH Co AS (
    SELECT IFNULL((SELECT C.ParameterID FROM M_CompanyProfile C WHERE C.CompanyID = @sCompanyID), '') AS TransType,
           (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Per AS (
    SELECT CAST(P.FiscalMonth AS INTEGER) AS Period,
           CASE WHEN CAST(P.FiscalMonth AS INTEGER) > 1 AND Co.TransType <> 'YEAR' THEN @sYear ELSE Co.PrevYear END AS OpenYear,
           CASE WHEN CAST(P.FiscalMonth AS INTEGER) > 1 AND Co.TransType <> 'YEAR' THEN CAST(P.FiscalMonth AS INTEGER) - 1
                ELSE (SELECT MAX(CAST(X.FiscalMonth AS INTEGER)) FROM M_Period X
                      WHERE X.CompanyID = @sCompanyID AND X.FiscalYear = Co.PrevYear) END AS OpenMonth
    FROM M_Period P, Co
    WHERE P.CompanyID = @sCompanyID AND P.FiscalYear = @sYear
      AND CAST(P.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)
),
Part AS (
    SELECT 1 AS Sign, IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
           - IFNULL((SELECT O.ClosingBalance FROM Trx_NonDeductableExpensesTD O
                     WHERE O.CompanyID = T.CompanyID AND O.AccCode = T.AccCode AND O.FiscalYear = Per.OpenYear
                       AND CAST(O.FiscalMonth AS INTEGER) = Per.OpenMonth), 0) AS Amount
    FROM Trx_NonDeductableExpensesTD T INNER JOIN Per ON CAST(T.FiscalMonth AS INTEGER) = Per.Period
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
    UNION ALL
    SELECT 1, IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
           - IFNULL((SELECT O.ClosingBalance FROM Trx_DeferredIncomeTD O
                     WHERE O.CompanyID = T.CompanyID AND O.AccCode = T.AccCode AND O.FiscalYear = Per.OpenYear
                       AND CAST(O.FiscalMonth AS INTEGER) = Per.OpenMonth), 0)
    FROM Trx_DeferredIncomeTD T INNER JOIN Per ON CAST(T.FiscalMonth AS INTEGER) = Per.Period
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
    UNION ALL
    SELECT -1, IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
           - IFNULL((SELECT O.ClosingBalance FROM Trx_ExpendituresUnrealizedGain O
                     WHERE O.CompanyID = T.CompanyID AND O.AccCode = T.AccCode AND O.FiscalYear = Per.OpenYear
                       AND CAST(O.FiscalMonth AS INTEGER) = Per.OpenMonth), 0)
    FROM Trx_ExpendituresUnrealizedGain T INNER JOIN Per ON CAST(T.FiscalMonth AS INTEGER) = Per.Period
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
    UNION ALL
    SELECT 1, IFNULL(G.Amount, 0) FROM Trx_GeneralValue G INNER JOIN Per ON CAST(G.FiscalMonth AS INTEGER) = Per.Period
    WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code = 'PLBEFORETAX'
    UNION ALL
    SELECT 1, IFNULL(B.Amount, 0) FROM Trx_NonDeductableExpensesPD B INNER JOIN Per ON CAST(B.FiscalMonth AS INTEGER) = Per.Period
    WHERE B.CompanyID = @sCompanyID AND B.FiscalYear = @sYear
    UNION ALL
    SELECT -1, IFNULL(D.Amount, 0) FROM Trx_DoubleDeductNonTaxPD D INNER JOIN Per ON CAST(D.FiscalMonth AS INTEGER) = Per.Period
    WHERE D.CompanyID = @sCompanyID AND D.FiscalYear = @sYear
    UNION ALL
    SELECT -1, IFNULL(S.CapitalAllowanceUtilised, 0) + IFNULL(S.IBAUtilised, 0) FROM Trx_CapitalAllowanceSummary S
    INNER JOIN Per ON CAST(S.FiscalMonth AS INTEGER) = Per.Period
    WHERE S.CompanyID = @sCompanyID AND S.FiscalYear = @sYear
    UNION ALL
    SELECT -1, IFNULL(A.Utilised, 0) FROM Trx_IndustrialAdjustmentAllowance A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
    WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear
    UNION ALL
    SELECT -1, IFNULL(A.Utilised, 0) FROM Trx_IndustrialAdjustmentAllowance_Deductible A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
    WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear
    UNION ALL
    SELECT -1, IFNULL(A.Utilised, 0) FROM Trx_ReinvestmentAllowance A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
    WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear
    UNION ALL
    SELECT -1, IFNULL(A.Utilised, 0) FROM Trx_ReinvestmentAllowance_Deductible A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
    WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear
    UNION ALL
    SELECT -1, IFNULL(A.Utilised, 0) FROM Trx_InvestmentTaxAllowance A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
    WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear
    UNION ALL
    SELECT -1, IFNULL(A.Utilised, 0) FROM Trx_InvestmentTaxAllowance_Deductible A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
    WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear
),
Tax AS (
    SELECT IFNULL((SELECT SUM(Sign * Amount) FROM Part), 0)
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
