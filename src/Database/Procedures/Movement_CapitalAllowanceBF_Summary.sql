-- Movement_CapitalAllowanceBF_Summary (@sCompanyID, @sYear, @sPeriod; OUTPUT @TotalBF): the capital
-- allowance brought forward into period @sPeriod of @sYear, as the Capital Allowance Summary shows
-- it (Finproc_Rpt_SummaryeCapitalAllowances, line "Capital Allowance B/F"): the closing row
-- (FiscalMonth 99) of the previous year in Trx_CapitalAllowanceSummary (historical adjustment + net
-- balancing allowance + initial + annual allowance + other adjustment - forfeited - utilised - IBA
-- utilised) and what the periods of the year before @sPeriod add (view Select_CapitalAllowancePeriod).
-- Caller: clsCapitalAllowanceSum.vb gf_RetrievePeriodSum, which shows it as the B/F.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
)
SELECT CAST(IFNULL((SELECT SUM(IFNULL(S.HistoricalAdjustment, 0) + IFNULL(S.NetBalancingAllowance, 0) + IFNULL(S.InitialAllowance, 0)
                               + IFNULL(S.AnnualAllowance, 0) + IFNULL(S.OtherAdjustment, 0) - IFNULL(S.CapitalAllowanceForfeithed, 0)
                               - IFNULL(S.CapitalAllowanceUtilised, 0) - IFNULL(S.IBAUtilised, 0))
                    FROM Trx_CapitalAllowanceSummary S
                    WHERE S.CompanyID = @sCompanyID AND S.FiscalYear = Co.PrevYear AND CAST(S.FiscalMonth AS INTEGER) = 99), 0)
            + IFNULL((SELECT SUM(V.Movement) FROM Select_CapitalAllowancePeriod V
                      WHERE V.CompanyID = @sCompanyID AND V.FiscalYear = @sYear AND V.Period BETWEEN 1 AND CAST(@sPeriod AS INTEGER) - 1), 0) AS REAL) AS TotalBF
FROM Co;
