-- Finproc_Rpt_SummaryeCapitalAllowances (@sYear, @sPeriod, @sCompanyID, @bReturnResult): called by
-- clsCapitalAllowanceSum.gf_RetrieveRecord (clsCapitalAllowanceSum.vb) to fill the Capital
-- Allowance Summary screen for period @sPeriod of @sYear. One row for each figure of the screen,
-- which matches the rows by Description and takes FiscalYear and FiscalMonth from the first:
-- LinktoCASchedule is the part worked out from the capital allowance schedules, CAManual the part
-- entered on this screen (Trx_CapitalAllowanceSummary of the period) and Total their sum.
--   Capital Allowance B/F: the Balance Carry Forward of the period before; for the first, the
--     closing row (FiscalMonth 99) of the previous year (historical adjustment + net balancing
--     allowance + initial + annual allowance + other adjustment - forfeited - utilised - IBA
--     utilised). The figures of each period are those of the view Select_CapitalAllowancePeriod.
--   Historical Adjustment: entered.
--   Initial Allowance, Annual Allowance: from the Capital Allowance Detail rows of the period
--     (qualifying additions x the class's initial rate; qualifying historical adjustment +
--     additions - disposal x its annual rate, M_RateOfCapitalAllowance, percent).
--   Initial/Annual Allowance Tax Written Down: the RESIDUAL row of Trx_TaxWrittenDown of the period.
--   Net Balancing Allowance/(Charges): the balancing allowances less charges of the disposals of the
--     period (Trx_BalanceAllowanceCharges_*, worked out as the Balancing Allowance/Charges
--     screen does).
--   Sub Total: the lines above added up.
--   Capital Allowance Forfeithed, Other Adjustment, Capital Allowance Utilised, IBA Utilised: entered.
--   Balance Carry Forward: sub total - forfeited + other adjustment - utilised - IBA utilised.
-- No row when the period is not one of the year's.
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
Fig AS (
    SELECT V.FiscalYear, V.FiscalMonth, V.HistoricalAdjustment AS HA, V.InitialAllowance AS IA, V.AnnualAllowance AS AA,
           V.InitialAllowanceTWD AS TWDIA, V.AnnualAllowanceTWD AS TWDAA, V.NetBalancingAllowance AS NBA,
           V.CapitalAllowanceForfeithed AS Forfeited, V.OtherAdjustment AS Other, V.CapitalAllowanceUtilised AS Utilised,
           V.IBAUtilised AS IBA,
           O.Amount + IFNULL((SELECT SUM(E.Movement) FROM Select_CapitalAllowancePeriod E
                              WHERE E.CompanyID = V.CompanyID AND E.FiscalYear = V.FiscalYear AND E.Period < V.Period), 0) AS BF
    FROM Select_CapitalAllowancePeriod V, Opening O
    WHERE V.CompanyID = @sCompanyID AND V.FiscalYear = @sYear AND V.Period = CAST(@sPeriod AS INTEGER)
),
Line AS (
    SELECT 1 AS LineNo, 'Capital Allowance B/F' AS Description, BF AS Link, 0 AS Manual FROM Fig
    UNION ALL SELECT 2, 'Historical Adjustment', 0, HA FROM Fig
    UNION ALL SELECT 3, 'Initial Allowance', IA, 0 FROM Fig
    UNION ALL SELECT 4, 'Annual Allowance', AA, 0 FROM Fig
    UNION ALL SELECT 5, 'Initial Allowance Tax Written Down', TWDIA, 0 FROM Fig
    UNION ALL SELECT 6, 'Annual Allowance Tax Written Down', TWDAA, 0 FROM Fig
    UNION ALL SELECT 7, 'Net Balancing Allowance/(Charges)', NBA, 0 FROM Fig
    UNION ALL SELECT 8, 'Sub Total', BF + IA + AA + TWDIA + TWDAA + NBA, HA FROM Fig
    UNION ALL SELECT 9, 'Capital Allowance Forfeithed', 0, Forfeited FROM Fig
    UNION ALL SELECT 10, 'Other Adjustment', 0, Other FROM Fig
    UNION ALL SELECT 11, 'Capital Allowance Utilised', 0, Utilised FROM Fig
    UNION ALL SELECT 12, 'IBA Utilised', 0, IBA FROM Fig
    UNION ALL SELECT 13, 'Balance Carry Forward', BF + IA + AA + TWDIA + TWDAA + NBA, HA - Forfeited + Other - Utilised - IBA FROM Fig
)
SELECT F.FiscalYear, F.FiscalMonth, L.LineNo, L.Description,
       CAST(L.Link AS REAL) AS LinktoCASchedule, CAST(L.Manual AS REAL) AS CAManual, CAST(L.Link + L.Manual AS REAL) AS Total
FROM Line L, Fig F
ORDER BY L.LineNo;
