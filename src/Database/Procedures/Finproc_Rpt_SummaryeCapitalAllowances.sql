-- Finproc_Rpt_SummaryeCapitalAllowances (@sYear, @sPeriod, @sCompanyID, @bReturnResult): called by
-- clsCapitalAllowanceSum.gf_RetrieveRecord (clsCapitalAllowanceSum.vb) to fill the Capital
-- Allowance Summary screen for period @sPeriod of @sYear. One row for each figure of the screen,
-- which matches the rows by Description and takes FiscalYear and FiscalMonth from the first:
-- LinktoCASchedule is the part worked out from the capital allowance schedules, CAManual the part
-- entered on this screen (Trx_CapitalAllowanceSummary of the period) and Total their sum.
--   Capital Allowance B/F: the closing row (FiscalMonth 99) of the previous year plus the
--     entries of the earlier periods of the year (historical adjustment + net balancing allowance
--     + initial + annual allowance + other adjustment - forfeited - utilised - IBA utilised).
--   Historical Adjustment: entered.
--   Initial Allowance, Annual Allowance: from the Capital Allowance Detail items of the period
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
Per AS (
    SELECT P.FiscalYear, P.FiscalMonth, CAST(P.FiscalMonth AS INTEGER) AS Period FROM M_Period P
    WHERE P.CompanyID = @sCompanyID AND P.FiscalYear = @sYear AND CAST(P.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
),
Entered AS (
    SELECT CAST(S.FiscalMonth AS INTEGER) AS Period, S.FiscalYear, S.*,
           IFNULL(S.HistoricalAdjustment, 0) + IFNULL(S.NetBalancingAllowance, 0) + IFNULL(S.InitialAllowance, 0)
           + IFNULL(S.AnnualAllowance, 0) + IFNULL(S.OtherAdjustment, 0) - IFNULL(S.CapitalAllowanceForfeithed, 0)
           - IFNULL(S.CapitalAllowanceUtilised, 0) - IFNULL(S.IBAUtilised, 0) AS Movement
    FROM Trx_CapitalAllowanceSummary S, Co
    WHERE S.CompanyID = @sCompanyID
      AND ((S.FiscalYear = Co.PrevYear AND CAST(S.FiscalMonth AS INTEGER) = 99) OR S.FiscalYear = @sYear)
),
Item AS (
    SELECT IFNULL(S.Additions, 0) AS Additions, IFNULL(S.HistoricalAdjustment, 0) + IFNULL(S.Additions, 0) - IFNULL(S.Disposal, 0) AS Expenditure,
           IFNULL((SELECT R.InitialAllowanceRate FROM M_RateOfCapitalAllowance R WHERE R.CompanyID = @sCompanyID AND R.ClassID = D.ClassID
                   ORDER BY (R.FiscalYear = @sYear) DESC LIMIT 1), 0) AS IARate,
           IFNULL((SELECT R.AnnualAllowanceRate FROM M_RateOfCapitalAllowance R WHERE R.CompanyID = @sCompanyID AND R.ClassID = D.ClassID
                   ORDER BY (R.FiscalYear = @sYear) DESC LIMIT 1), 0) AS AARate
    FROM Trx_CapitalAllowance_Main M
    INNER JOIN Trx_CapitalAllowance_Detail D ON D.TrxID = M.TrxID AND D.CompanyID = M.CompanyID
    INNER JOIN Trx_CapitalAllowance_SubDetail S ON S.TrxID = D.TrxID AND S.ItemNo = D.ItemNo AND S.CompanyID = D.CompanyID
    WHERE M.CompanyID = @sCompanyID AND M.FiscalYear = @sYear AND CAST(M.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
      AND S.DataType = 'EXPENDITURE'
),
Balancing AS (
    SELECT CASE WHEN M.Clawback = 1 THEN IFNULL(D.Cost, 0) - IFNULL(D.TWDV, 0) - IFNULL(D.NotionAllowance, 0)
                WHEN D.DataType = 'QUALIFYING' THEN MIN(IFNULL(D.DisposalProceed, 0) - IFNULL(D.TWDV, 0),
                                                       IFNULL(D.Cost, 0) - IFNULL(D.TWDV, 0) - IFNULL(D.NotionAllowance, 0))
                ELSE IFNULL(D.DisposalProceed, 0) - IFNULL(D.TWDV, 0) END AS Charge
    FROM Trx_BalanceAllowanceCharges_Details D
    INNER JOIN Trx_BalanceAllowanceCharges_Main M ON M.TrxID = D.TrxID AND M.CompanyID = D.CompanyID
    WHERE D.CompanyID = @sCompanyID AND D.FiscalYear = @sYear AND CAST(D.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
),
Fig AS (
    SELECT IFNULL((SELECT SUM(E.Movement) FROM Entered E
                   WHERE E.FiscalYear <> @sYear OR E.Period BETWEEN 1 AND CAST(@sPeriod AS INTEGER) - 1), 0) AS BF,
           IFNULL((SELECT SUM(IFNULL(E.HistoricalAdjustment, 0)) FROM Entered E WHERE E.FiscalYear = @sYear AND E.Period = Per.Period), 0) AS HA,
           IFNULL((SELECT SUM(I.Additions * I.IARate / 100.0) FROM Item I), 0) AS IA,
           IFNULL((SELECT SUM(I.Expenditure * I.AARate / 100.0) FROM Item I), 0) AS AA,
           IFNULL((SELECT SUM(IFNULL(T.InitialAllowance, 0)) FROM Trx_TaxWrittenDown T WHERE T.CompanyID = @sCompanyID
                   AND T.FiscalYear = @sYear AND CAST(T.FiscalMonth AS INTEGER) = Per.Period AND T.DataType = 'RESIDUAL'), 0) AS TWDIA,
           IFNULL((SELECT SUM(IFNULL(T.AnnualAllowance, 0)) FROM Trx_TaxWrittenDown T WHERE T.CompanyID = @sCompanyID
                   AND T.FiscalYear = @sYear AND CAST(T.FiscalMonth AS INTEGER) = Per.Period AND T.DataType = 'RESIDUAL'), 0) AS TWDAA,
           -IFNULL((SELECT SUM(B.Charge) FROM Balancing B), 0) AS NBA,
           IFNULL((SELECT SUM(IFNULL(E.CapitalAllowanceForfeithed, 0)) FROM Entered E WHERE E.FiscalYear = @sYear AND E.Period = Per.Period), 0) AS Forfeited,
           IFNULL((SELECT SUM(IFNULL(E.OtherAdjustment, 0)) FROM Entered E WHERE E.FiscalYear = @sYear AND E.Period = Per.Period), 0) AS Other,
           IFNULL((SELECT SUM(IFNULL(E.CapitalAllowanceUtilised, 0)) FROM Entered E WHERE E.FiscalYear = @sYear AND E.Period = Per.Period), 0) AS Utilised,
           IFNULL((SELECT SUM(IFNULL(E.IBAUtilised, 0)) FROM Entered E WHERE E.FiscalYear = @sYear AND E.Period = Per.Period), 0) AS IBA
    FROM Per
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
SELECT Per.FiscalYear, Per.FiscalMonth, L.LineNo, L.Description,
       CAST(L.Link AS REAL) AS LinktoCASchedule, CAST(L.Manual AS REAL) AS CAManual, CAST(L.Link + L.Manual AS REAL) AS Total
FROM Line L, Per
ORDER BY L.LineNo;
