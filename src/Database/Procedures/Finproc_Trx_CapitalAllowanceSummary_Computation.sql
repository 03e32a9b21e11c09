-- Finproc_Trx_CapitalAllowanceSummary_Computation (@sCompanyID, @sYear, @sPeriod;
-- OUTPUT @nNetAdjIncomeRtn): called by clsCapitalAllowanceSum.getNetAdjustedIncome
-- (clsCapitalAllowanceSum.vb) when the Capital Allowance Summary screen opens and when a period is
-- retrieved. Returns in nNetAdjIncomeRtn the adjusted income of period @sPeriod of @sYear, the
-- income the capital allowances of the period are set against (0 when nothing is entered).
-- Adjusted income of a period: AdjustedIncome of the view Select_PeriodIncome.
SELECT CAST(IFNULL((SELECT SUM(V.AdjustedIncome) FROM Select_PeriodIncome V
                    WHERE V.CompanyID = @sCompanyID AND V.FiscalYear = @sYear AND V.Period = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS nNetAdjIncomeRtn;
