-- Finproc_Rpt_ReinvestmentAllowance (@sYear, @sPeriod, @sCompanyID, @bReturnResult): called by
-- clsReport.gf_LoadReport(Rpt_ReinvestmentAllowanceSummary) (clsReport.vb) for the report
-- "Reinvestment Allowance (Not Recognized as Deferred Tax Assets) Summary"
-- (Rpt_ReinvestmentAllowanceSummary.rdlc). One row for each period of @sYear up to @sPeriod that has
-- an entry in Trx_ReinvestmentAllowance, in period order: the balance brought forward into the
-- period, the period's historical adjustment, allowance for the current year, other adjustment,
-- amount forfeited and amount utilised, and the balance carried forward (brought forward +
-- historical adjustment + current year + other adjustment - forfeited - utilised, as the allowance
-- screen totals a period). The balance brought forward into the year is the closing row (FiscalMonth
-- 99) of the previous year, summed the same way. No entry gives no row.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Opening AS (
    SELECT IFNULL(SUM(IFNULL(T.HistoricalAdjustment, 0) + IFNULL(T.CurrentYear, 0) + IFNULL(T.OtherAdjustment, 0)
                      - IFNULL(T.AmountForfeithed, 0) - IFNULL(T.Utilised, 0)), 0) AS Amount
    FROM Trx_ReinvestmentAllowance T, Co
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = Co.PrevYear AND CAST(T.FiscalMonth AS INTEGER) = 99
),
Mov AS (
    SELECT CAST(T.FiscalMonth AS INTEGER) AS Period, T.FiscalYear, T.FiscalMonth, T.Description,
           IFNULL(T.HistoricalAdjustment, 0) AS HistoricalAdjustment, IFNULL(T.CurrentYear, 0) AS CurrentYear,
           IFNULL(T.OtherAdjustment, 0) AS OtherAdjustment, IFNULL(T.AmountForfeithed, 0) AS AmountForfeithed,
           IFNULL(T.Utilised, 0) AS Utilised,
           IFNULL(T.HistoricalAdjustment, 0) + IFNULL(T.CurrentYear, 0) + IFNULL(T.OtherAdjustment, 0)
           - IFNULL(T.AmountForfeithed, 0) - IFNULL(T.Utilised, 0) AS Movement
    FROM Trx_ReinvestmentAllowance T
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
      AND CAST(T.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)
)
SELECT M.FiscalYear, M.FiscalMonth,
       CAST(O.Amount + IFNULL((SELECT SUM(P.Movement) FROM Mov P WHERE P.Period < M.Period), 0) AS REAL) AS BalanceBF,
       CAST(M.HistoricalAdjustment AS REAL) AS HistoricalAdjustment, CAST(M.CurrentYear AS REAL) AS CurrentYear,
       CAST(M.OtherAdjustment AS REAL) AS OtherAdjustment, CAST(M.AmountForfeithed AS REAL) AS AmountForfeithed,
       CAST(M.Utilised AS REAL) AS Utilised,
       CAST(O.Amount + (SELECT SUM(P.Movement) FROM Mov P WHERE P.Period <= M.Period) AS REAL) AS BalanceCF,
       M.Description
FROM Mov M, Opening O
ORDER BY M.Period;
