-- Finproc_Trx_BusinessLosses_Computation (@sCompanyID, @sYear, @sPeriod; OUTPUT nAggregate,
-- @nChargeable, @nBalanceBF): called by clsBusinessLosses.vb gf_RetrieveRecord when the Business
-- Losses (Schedule J-3) screen opens a period of @sYear. The caller shows the values and totals
-- them: total = nBalanceBF + historical adjustment - losses forfeited (the period's
-- Trx_GeneralValue BUSINESSLOSSESS and BUSSINESSFORFEITED rows, entered in the first period),
-- balance carried forward = nAggregate + nChargeable. For the year to period @sPeriod:
--   nBalanceBF = the unabsorbed business losses brought forward into the period: the closing row
--     (FiscalMonth 99) of the previous year of BUSINESSLOSSESS (the losses carried forward), plus
--     the historical adjustments less the losses forfeited of the periods before @sPeriod;
--   nAggregate = the losses brought forward (total) left after they are set off against the
--     aggregate income of the year to the period, none when it is a loss;
--   nChargeable = the adjusted loss of the year to the period (an aggregate income below nil),
--     less the losses surrendered to other companies as group relief in the year (Trx_GroupRelief
--     SURRENDER), none below nil.
-- The aggregate income of the year to the period, the sum over its periods 1 to @sPeriod, is worked
-- out as Finproc_Rpt_ComputationIncome does: adjusted income (profit/(loss) before taxation + B-1
-- + movement of B-2 and B-3 - C - movement of D - non-business income E) - capital allowance and
-- industrial building allowance utilised - industrial adjustment, reinvestment and investment tax
-- allowances utilised (recognised as deferred tax assets or not) + non-business income E (so E,
-- taken out and added back, is left out here).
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
Losses AS (
    SELECT IFNULL((SELECT SUM(IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G, Co
                   WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = Co.PrevYear AND G.Code = 'BUSINESSLOSSESS'
                     AND CAST(G.FiscalMonth AS INTEGER) = 99), 0)
         + IFNULL((SELECT SUM(CASE G.Code WHEN 'BUSINESSLOSSESS' THEN 1 ELSE -1 END * IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G
                   WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code IN ('BUSINESSLOSSESS', 'BUSSINESSFORFEITED')
                     AND CAST(G.FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS BalanceBF,
           IFNULL((SELECT SUM(CASE G.Code WHEN 'BUSINESSLOSSESS' THEN 1 ELSE -1 END * IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G
                   WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code IN ('BUSINESSLOSSESS', 'BUSSINESSFORFEITED')
                     AND CAST(G.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS Period,
           IFNULL((SELECT SUM(Sign * Amount) FROM Part), 0) AS Aggregate,
           IFNULL((SELECT SUM(IFNULL(R.Amount, 0)) FROM Trx_GroupRelief R
                   WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = @sYear AND R.GroupReliefType = 'SURRENDER'), 0) AS Surrendered
)
SELECT CAST(MAX(BalanceBF + Period - MAX(Aggregate, 0), 0) AS REAL) AS nAggregate,
       CAST(MAX(MAX(-Aggregate, 0) - Surrendered, 0) AS REAL) AS nChargeable,
       CAST(BalanceBF AS REAL) AS nBalanceBF
FROM Losses;
