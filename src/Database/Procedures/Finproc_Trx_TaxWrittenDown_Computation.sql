-- Finproc_Trx_TaxWrittenDown_Computation (@sYear, @sPeriod, @sCompanyID; OUTPUT @nQualiBF,
-- @nResidualBF): called by ClsTaxWrittenDown.RetrieveBF (ClsTaxWrittenDown.vb) when the Tax
-- Written Down screen opens and when a period is retrieved; the caller shows both values as they
-- come (so neither is ever NULL here) and adds the periods of the year itself.
--   nQualiBF    = qualifying expenditure brought forward: the closing EXPENDITURE row
--                 (FiscalMonth 99) of the previous year, historical adjustment + additions -
--                 disposal.
--   nResidualBF = residual expenditure brought forward: the closing RESIDUAL row of the previous
--                 year, historical adjustment + additions - disposal - initial and annual
--                 allowance.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Bf AS (
    SELECT T.* FROM Trx_TaxWrittenDown T, Co
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = Co.PrevYear AND CAST(T.FiscalMonth AS INTEGER) = 99
)
SELECT CAST(IFNULL((SELECT SUM(IFNULL(HistoricalAdjustment, 0) + IFNULL(Additions, 0) - IFNULL(Disposal, 0))
                    FROM Bf WHERE DataType = 'EXPENDITURE'), 0) AS REAL) AS nQualiBF,
       CAST(IFNULL((SELECT SUM(IFNULL(HistoricalAdjustment, 0) + IFNULL(Additions, 0) - IFNULL(Disposal, 0)
                               - IFNULL(InitialAllowance, 0) - IFNULL(AnnualAllowance, 0))
                    FROM Bf WHERE DataType = 'RESIDUAL'), 0) AS REAL) AS nResidualBF;
