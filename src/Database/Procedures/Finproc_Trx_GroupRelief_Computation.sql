-- Finproc_Trx_GroupRelief_Computation (@sCompanyID, @sYear, @sToday; OUTPUT @nAdjIncomeLosses):
-- called by clsGroupRelief.getAdjustedIncomeLosses (clsGroupRelief.vb) when the Group Relief
-- screen opens and when its year changes. Returns in nAdjIncomeLosses the adjusted income (a
-- negative amount is an adjusted loss) of the whole financial year @sYear, the sum of the
-- adjusted income of its periods; group relief is surrendered or claimed per year. @sToday (the
-- date of the call) does not change the result.
-- Adjusted income of a period: AdjustedIncome of the view Select_PeriodIncome.
SELECT CAST(IFNULL((SELECT SUM(V.AdjustedIncome) FROM Select_PeriodIncome V
                    WHERE V.CompanyID = @sCompanyID AND V.FiscalYear = @sYear AND V.Period <> 99), 0) AS REAL) AS nAdjIncomeLosses;
