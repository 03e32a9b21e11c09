-- Finproc_Rpt_UtilisationCapitalAllowance (@sYear, @sPeriod, @sCompanyID, @bReturnResult): called by
-- clsReport.gf_LoadReport(Rpt_CapitalAllowanceSum) (clsReport.vb) for the report "Utilisation of
-- Capital Allowance" (Rpt_CapitalAllowanceSum.rdlc). One row for each period of @sYear up to
-- @sPeriod that has an entry in Trx_CapitalAllowanceSummary, in period order: the adjusted income
-- of the period (the income the allowances are set against), the capital allowance brought forward
-- into the period, the period's historical adjustment, net balancing allowance, initial and annual
-- allowance, other adjustment, allowance forfeited, capital allowance and industrial building
-- allowance utilised, and the allowance carried forward (brought forward + historical adjustment
-- + net balancing allowance + initial + annual allowance + other adjustment - forfeited - utilised
-- - IBA utilised). The allowance brought forward into the year is the closing row (FiscalMonth
-- 99) of the previous year, summed the same way. The figures of a period are those the Capital
-- Allowance Summary shows (view Select_CapitalAllowancePeriod): its initial and annual allowance
-- are those of the capital allowance schedule and of the tax written down together.
-- Adjusted income of a period = profit/(loss) before taxation (Trx_GeneralValue PLBEFORETAX)
--   + non-deductible expenses, permanent difference (Schedule B-1)
--   + movement of non-deductible expenses, temporary difference (B-2), and of deferred income (B-3)
--   - double deduction items and non-taxable income (C)
--   - movement of deferred expenditures and unrealised gains (D)
--   - non-business income of the period (E, which is taxed apart from the business),
-- as Finproc_Trx_CapitalAllowanceSummary_Computation works it out. The movement of a temporary
-- difference is its closing balance less its historical adjustment less the closing balance it
-- starts from: that of the period before, or, for the first period and in a company that keeps
-- one transaction a year, that of the last period of the previous year.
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
Adj AS (
    SELECT Per.Period, IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
           - IFNULL((SELECT O.ClosingBalance FROM Trx_NonDeductableExpensesTD O
                     WHERE O.CompanyID = T.CompanyID AND O.AccCode = T.AccCode AND O.FiscalYear = Per.OpenYear
                       AND CAST(O.FiscalMonth AS INTEGER) = Per.OpenMonth), 0) AS Amount
    FROM Trx_NonDeductableExpensesTD T INNER JOIN Per ON CAST(T.FiscalMonth AS INTEGER) = Per.Period
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
    UNION ALL
    SELECT Per.Period, IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
           - IFNULL((SELECT O.ClosingBalance FROM Trx_DeferredIncomeTD O
                     WHERE O.CompanyID = T.CompanyID AND O.AccCode = T.AccCode AND O.FiscalYear = Per.OpenYear
                       AND CAST(O.FiscalMonth AS INTEGER) = Per.OpenMonth), 0)
    FROM Trx_DeferredIncomeTD T INNER JOIN Per ON CAST(T.FiscalMonth AS INTEGER) = Per.Period
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
    UNION ALL
    SELECT Per.Period, -(IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
           - IFNULL((SELECT O.ClosingBalance FROM Trx_ExpendituresUnrealizedGain O
                     WHERE O.CompanyID = T.CompanyID AND O.AccCode = T.AccCode AND O.FiscalYear = Per.OpenYear
                       AND CAST(O.FiscalMonth AS INTEGER) = Per.OpenMonth), 0))
    FROM Trx_ExpendituresUnrealizedGain T INNER JOIN Per ON CAST(T.FiscalMonth AS INTEGER) = Per.Period
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
    UNION ALL
    SELECT Per.Period, IFNULL(G.Amount, 0) FROM Trx_GeneralValue G INNER JOIN Per ON CAST(G.FiscalMonth AS INTEGER) = Per.Period
    WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code = 'PLBEFORETAX'
    UNION ALL
    SELECT Per.Period, IFNULL(B.Amount, 0) FROM Trx_NonDeductableExpensesPD B INNER JOIN Per ON CAST(B.FiscalMonth AS INTEGER) = Per.Period
    WHERE B.CompanyID = @sCompanyID AND B.FiscalYear = @sYear
    UNION ALL
    SELECT Per.Period, -IFNULL(D.Amount, 0) FROM Trx_DoubleDeductNonTaxPD D INNER JOIN Per ON CAST(D.FiscalMonth AS INTEGER) = Per.Period
    WHERE D.CompanyID = @sCompanyID AND D.FiscalYear = @sYear
    UNION ALL
    SELECT Per.Period, -IFNULL(E.IncomeCurrentYear, 0) FROM Trx_NonBusinessIncome E INNER JOIN Per ON CAST(E.FiscalMonth AS INTEGER) = Per.Period
    WHERE E.CompanyID = @sCompanyID AND E.FiscalYear = @sYear
),
Opening AS (
    SELECT IFNULL(SUM(IFNULL(S.HistoricalAdjustment, 0) + IFNULL(S.NetBalancingAllowance, 0) + IFNULL(S.InitialAllowance, 0)
                      + IFNULL(S.AnnualAllowance, 0) + IFNULL(S.OtherAdjustment, 0) - IFNULL(S.CapitalAllowanceForfeithed, 0)
                      - IFNULL(S.CapitalAllowanceUtilised, 0) - IFNULL(S.IBAUtilised, 0)), 0) AS Amount
    FROM Trx_CapitalAllowanceSummary S, Co
    WHERE S.CompanyID = @sCompanyID AND S.FiscalYear = Co.PrevYear AND CAST(S.FiscalMonth AS INTEGER) = 99
),
Mov AS (
    SELECT V.* FROM Select_CapitalAllowancePeriod V
    WHERE V.CompanyID = @sCompanyID AND V.FiscalYear = @sYear AND V.Period BETWEEN 1 AND CAST(@sPeriod AS INTEGER)
)
SELECT M.FiscalYear, M.FiscalMonth,
       CAST(IFNULL((SELECT SUM(A.Amount) FROM Adj A WHERE A.Period = M.Period), 0) AS REAL) AS AdjustedIncome,
       CAST(O.Amount + IFNULL((SELECT SUM(P.Movement) FROM Mov P WHERE P.Period < M.Period), 0) AS REAL) AS CapitalAllowanceBF,
       CAST(M.HistoricalAdjustment AS REAL) AS HistoricalAdjustment,
       CAST(M.NetBalancingAllowance AS REAL) AS NetBalancingAllowance,
       CAST(M.InitialAllowance + M.InitialAllowanceTWD AS REAL) AS InitialAllowance,
       CAST(M.AnnualAllowance + M.AnnualAllowanceTWD AS REAL) AS AnnualAllowance,
       CAST(M.OtherAdjustment AS REAL) AS OtherAdjustment,
       CAST(M.CapitalAllowanceForfeithed AS REAL) AS CapitalAllowanceForfeithed,
       CAST(M.CapitalAllowanceUtilised AS REAL) AS CapitalAllowanceUtilised,
       CAST(M.IBAUtilised AS REAL) AS IBAUtilised,
       CAST(O.Amount + (SELECT SUM(P.Movement) FROM Mov P WHERE P.Period <= M.Period) AS REAL) AS CapitalAllowanceCF
FROM Mov M, Opening O
WHERE EXISTS (SELECT 1 FROM Trx_CapitalAllowanceSummary S WHERE S.CompanyID = @sCompanyID AND S.FiscalYear = @sYear
              AND CAST(S.FiscalMonth AS INTEGER) = M.Period)
ORDER BY M.Period;
