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
-- The adjusted income of a period is AdjustedIncome of the view Select_PeriodIncome, as
-- Finproc_Trx_CapitalAllowanceSummary_Computation gives it.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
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
       CAST((SELECT A.AdjustedIncome FROM Select_PeriodIncome A
             WHERE A.CompanyID = M.CompanyID AND A.FiscalYear = M.FiscalYear AND A.Period = M.Period) AS REAL) AS AdjustedIncome,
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
