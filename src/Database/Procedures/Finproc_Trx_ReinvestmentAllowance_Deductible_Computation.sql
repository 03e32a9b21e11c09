-- Finproc_Trx_ReinvestmentAllowance_Deductible_Computation (@sCompanyID, @sYear, @sPeriod;
-- OUTPUT @nStatutoryIncome, @nBalanceBF): called by RetrieveBF
-- (clsReinvestmentAllowance_Deductible.vb) when the Deductible Reinvestment Allowance screen
-- opens and when a period is retrieved; the caller shows both values as they come, so neither is
-- ever NULL here.
--   nStatutoryIncome = the statutory income of period @sPeriod of @sYear that the allowance is
--     set against: the adjusted income of the period less the capital allowance and the
--     industrial building allowance utilised in it (Trx_CapitalAllowanceSummary) and less the
--     industrial adjustment allowance utilised in it (Trx_IndustrialAdjustmentAllowance and its
--     deductible part).
--   nBalanceBF = the allowance brought forward: the closing row (FiscalMonth 99) of the previous
--     year in Trx_ReinvestmentAllowance_Deductible, i.e. its historical adjustment + current year +
--     other adjustment - forfeited - utilised, as the screen totals a period,
--     plus the historical adjustments of the periods of @sYear before @sPeriod.
-- Adjusted income of a period = profit/(loss) before taxation (Trx_GeneralValue PLBEFORETAX)
--   + non-deductible expenses, permanent difference (Schedule B-1)
--   + movement of non-deductible expenses, temporary difference (B-2), and of deferred income (B-3)
--   - double deduction items and non-taxable income (C)
--   - movement of deferred expenditures and unrealised gains (D)
--   - non-business income of the period (E, which is taxed apart from the business).
-- The movement of a temporary difference is its closing balance less its historical adjustment
-- less the closing balance it starts from: that of the period before, or, for the first period
-- and in a company that keeps one transaction a year, that of the last period of the previous
-- year, as the B-2, B-3 and D screens work it out.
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
    WHERE P.CompanyID = @sCompanyID AND P.FiscalYear = @sYear AND CAST(P.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
),
Mov AS (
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
    SELECT -1, IFNULL(E.IncomeCurrentYear, 0) FROM Trx_NonBusinessIncome E INNER JOIN Per ON CAST(E.FiscalMonth AS INTEGER) = Per.Period
    WHERE E.CompanyID = @sCompanyID AND E.FiscalYear = @sYear
),
Adj AS (
    SELECT CAST(IFNULL(SUM(Sign * Amount), 0) AS REAL) AS AdjustedIncome FROM Mov
)
SELECT CAST(Adj.AdjustedIncome
       - IFNULL((SELECT SUM(IFNULL(S.CapitalAllowanceUtilised, 0) + IFNULL(S.IBAUtilised, 0)) FROM Trx_CapitalAllowanceSummary S
                 INNER JOIN Per ON CAST(S.FiscalMonth AS INTEGER) = Per.Period
                 WHERE S.CompanyID = @sCompanyID AND S.FiscalYear = @sYear), 0)
       - IFNULL((SELECT SUM(IFNULL(I.Utilised, 0)) FROM Trx_IndustrialAdjustmentAllowance I
                 INNER JOIN Per ON CAST(I.FiscalMonth AS INTEGER) = Per.Period
                 WHERE I.CompanyID = @sCompanyID AND I.FiscalYear = @sYear), 0)
       - IFNULL((SELECT SUM(IFNULL(I.Utilised, 0)) FROM Trx_IndustrialAdjustmentAllowance_Deductible I
                 INNER JOIN Per ON CAST(I.FiscalMonth AS INTEGER) = Per.Period
                 WHERE I.CompanyID = @sCompanyID AND I.FiscalYear = @sYear), 0) AS REAL) AS nStatutoryIncome,
       CAST(IFNULL((SELECT SUM(IFNULL(R.HistoricalAdjustment, 0) + IFNULL(R.CurrentYear, 0) + IFNULL(R.OtherAdjustment, 0)
                               - IFNULL(R.AmountForfeithed, 0) - IFNULL(R.Utilised, 0))
                    FROM Trx_ReinvestmentAllowance_Deductible R, Co
                    WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = Co.PrevYear AND CAST(R.FiscalMonth AS INTEGER) = 99), 0)
          + IFNULL((SELECT SUM(IFNULL(H.HistoricalAdjustment, 0)) FROM Trx_ReinvestmentAllowance_Deductible H
                    WHERE H.CompanyID = @sCompanyID AND H.FiscalYear = @sYear
                      AND CAST(H.FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS nBalanceBF
FROM Adj;
