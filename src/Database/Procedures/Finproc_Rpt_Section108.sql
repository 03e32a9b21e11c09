-- Finproc_Rpt_Section108 (@sYear, @sPeriod, @sCompanyID, @bReturnResult): called by
-- clsReport.gf_LoadReport(Rpt_Section108) (clsReport.vb) for the report "Section 108 Tax Credit"
-- (Rpt_Section108.rdlc). One row for each period of @sYear up to @sPeriod that has an entry in
-- Trx_Sec108TaxCredit, in period order: the credit brought forward into the period, the period's
-- historical adjustment, addition and amount utilised, and the credit carried forward (brought
-- forward + historical adjustment + addition - utilised). The credit brought forward into the
-- year is the closing row (FiscalMonth 99) of the previous year, summed the same way.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Opening AS (
    SELECT IFNULL(SUM(IFNULL(T.HistoricalAdjustment, 0) + IFNULL(T.Addition, 0) - IFNULL(T.Utilised, 0)), 0) AS Amount
    FROM Trx_Sec108TaxCredit T, Co
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = Co.PrevYear AND CAST(T.FiscalMonth AS INTEGER) = 99
),
Mov AS (
    SELECT CAST(T.FiscalMonth AS INTEGER) AS Period, T.FiscalYear, T.FiscalMonth,
           IFNULL(T.HistoricalAdjustment, 0) AS HistoricalAdjustment, IFNULL(T.Addition, 0) AS Addition,
           IFNULL(T.Utilised, 0) AS Utilised,
           IFNULL(T.HistoricalAdjustment, 0) + IFNULL(T.Addition, 0) - IFNULL(T.Utilised, 0) AS Movement
    FROM Trx_Sec108TaxCredit T
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
      AND CAST(T.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)
)
SELECT M.FiscalYear, M.FiscalMonth,
       CAST(O.Amount + IFNULL((SELECT SUM(P.Movement) FROM Mov P WHERE P.Period < M.Period), 0) AS REAL) AS BalanceBF,
       CAST(M.HistoricalAdjustment AS REAL) AS HistoricalAdjustment, CAST(M.Addition AS REAL) AS Addition,
       CAST(M.Utilised AS REAL) AS Utilised,
       CAST(O.Amount + (SELECT SUM(P.Movement) FROM Mov P WHERE P.Period <= M.Period) AS REAL) AS BalanceCF
FROM Mov M, Opening O
ORDER BY M.Period;
