-- Movement_CapitalAllowanceBF_Summary (@sCompanyID, @sYear, @sPeriod; OUTPUT @TotalBF): the capital
-- allowance brought forward into period @sPeriod of @sYear, as the Capital Allowance Summary shows
-- it (Finproc_Rpt_SummaryeCapitalAllowances, line "Capital Allowance B/F"): what was entered for
-- the closing row (FiscalMonth 99) of the previous year and for the periods of the year before
-- @sPeriod in Trx_CapitalAllowanceSummary, each as historical adjustment + net balancing
-- allowance + initial + annual allowance + other adjustment - forfeited - utilised - IBA utilised.
-- Caller: clsCapitalAllowanceSum.vb gf_RetrievePeriodSum, which shows it as the B/F.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
)
SELECT CAST(IFNULL(SUM(IFNULL(S.HistoricalAdjustment, 0) + IFNULL(S.NetBalancingAllowance, 0) + IFNULL(S.InitialAllowance, 0)
                       + IFNULL(S.AnnualAllowance, 0) + IFNULL(S.OtherAdjustment, 0) - IFNULL(S.CapitalAllowanceForfeithed, 0)
                       - IFNULL(S.CapitalAllowanceUtilised, 0) - IFNULL(S.IBAUtilised, 0)), 0) AS REAL) AS TotalBF
FROM Trx_CapitalAllowanceSummary S, Co
WHERE S.CompanyID = @sCompanyID
  AND ((S.FiscalYear = Co.PrevYear AND CAST(S.FiscalMonth AS INTEGER) = 99)
       OR (S.FiscalYear = @sYear AND CAST(S.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER) - 1));
