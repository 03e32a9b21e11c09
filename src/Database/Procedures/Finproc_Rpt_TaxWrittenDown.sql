-- Finproc_Rpt_TaxWrittenDown (@sYear, @sPeriod, @sCompanyID, @bReturnResult): called by
-- clsReport.gf_LoadReport(Rpt_TaxWrittenDownSummary) (clsReport.vb) for the report "Capital
-- Allowance Summary" (Rpt_TaxWrittenDownSummary.rdlc). One row for each period of @sYear up to
-- @sPeriod that has an entry in Trx_TaxWrittenDown, in period order, with its two parts side by
-- side: qualifying expenditure (DataType EXPENDITURE) brought forward, historical adjustment,
-- additions, disposal and carried forward (brought forward + historical adjustment + additions -
-- disposal), and residual expenditure (DataType RESIDUAL) brought forward, historical adjustment,
-- additions, disposal, initial and annual allowance and carried forward (brought forward +
-- historical adjustment + additions - disposal - initial and annual allowance). What is brought
-- forward into the year is the closing row (FiscalMonth 99) of the previous year, summed the same
-- way, as Finproc_Trx_TaxWrittenDown_Computation gives it to the Tax Written Down screen.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Rows_ AS (
    SELECT CASE WHEN T.FiscalYear = @sYear THEN CAST(T.FiscalMonth AS INTEGER) ELSE 0 END AS Period,
           T.FiscalYear, T.FiscalMonth, T.DataType,
           IFNULL(T.HistoricalAdjustment, 0) AS HistoricalAdjustment, IFNULL(T.Additions, 0) AS Additions,
           IFNULL(T.Disposal, 0) AS Disposal, IFNULL(T.InitialAllowance, 0) AS InitialAllowance,
           IFNULL(T.AnnualAllowance, 0) AS AnnualAllowance,
           IFNULL(T.HistoricalAdjustment, 0) + IFNULL(T.Additions, 0) - IFNULL(T.Disposal, 0)
           - CASE WHEN T.DataType = 'RESIDUAL' THEN IFNULL(T.InitialAllowance, 0) + IFNULL(T.AnnualAllowance, 0) ELSE 0 END AS Movement
    FROM Trx_TaxWrittenDown T, Co
    WHERE T.CompanyID = @sCompanyID
      AND ((T.FiscalYear = @sYear AND CAST(T.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER))
           OR (T.FiscalYear = Co.PrevYear AND CAST(T.FiscalMonth AS INTEGER) = 99))
),
Per AS (
    SELECT DISTINCT Period, FiscalYear, FiscalMonth FROM Rows_ WHERE Period > 0
)
SELECT P.FiscalYear, P.FiscalMonth,
       CAST(IFNULL((SELECT SUM(R.Movement) FROM Rows_ R WHERE R.DataType = 'EXPENDITURE' AND R.Period < P.Period), 0) AS REAL) AS QualifyingExpenditureBF,
       CAST(IFNULL((SELECT SUM(R.HistoricalAdjustment) FROM Rows_ R WHERE R.DataType = 'EXPENDITURE' AND R.Period = P.Period), 0) AS REAL) AS QualifyingHistoricalAdjustment,
       CAST(IFNULL((SELECT SUM(R.Additions) FROM Rows_ R WHERE R.DataType = 'EXPENDITURE' AND R.Period = P.Period), 0) AS REAL) AS QualifyingAdditions,
       CAST(IFNULL((SELECT SUM(R.Disposal) FROM Rows_ R WHERE R.DataType = 'EXPENDITURE' AND R.Period = P.Period), 0) AS REAL) AS QualifyingDisposal,
       CAST(IFNULL((SELECT SUM(R.Movement) FROM Rows_ R WHERE R.DataType = 'EXPENDITURE' AND R.Period <= P.Period), 0) AS REAL) AS QualifyingExpenditureCF,
       CAST(IFNULL((SELECT SUM(R.Movement) FROM Rows_ R WHERE R.DataType = 'RESIDUAL' AND R.Period < P.Period), 0) AS REAL) AS ResidualExpenditureBF,
       CAST(IFNULL((SELECT SUM(R.HistoricalAdjustment) FROM Rows_ R WHERE R.DataType = 'RESIDUAL' AND R.Period = P.Period), 0) AS REAL) AS ResidualHistoricalAdjustment,
       CAST(IFNULL((SELECT SUM(R.Additions) FROM Rows_ R WHERE R.DataType = 'RESIDUAL' AND R.Period = P.Period), 0) AS REAL) AS ResidualAdditions,
       CAST(IFNULL((SELECT SUM(R.Disposal) FROM Rows_ R WHERE R.DataType = 'RESIDUAL' AND R.Period = P.Period), 0) AS REAL) AS ResidualDisposal,
       CAST(IFNULL((SELECT SUM(R.InitialAllowance) FROM Rows_ R WHERE R.DataType = 'RESIDUAL' AND R.Period = P.Period), 0) AS REAL) AS InitialAllowance,
       CAST(IFNULL((SELECT SUM(R.AnnualAllowance) FROM Rows_ R WHERE R.DataType = 'RESIDUAL' AND R.Period = P.Period), 0) AS REAL) AS AnnualAllowance,
       CAST(IFNULL((SELECT SUM(R.Movement) FROM Rows_ R WHERE R.DataType = 'RESIDUAL' AND R.Period <= P.Period), 0) AS REAL) AS ResidualExpenditureCF
FROM Per P
ORDER BY P.Period;
