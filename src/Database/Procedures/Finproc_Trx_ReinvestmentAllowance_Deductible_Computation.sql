-- Finproc_Trx_ReinvestmentAllowance_Deductible_Computation (@sCompanyID, @sYear, @sPeriod;
-- OUTPUT @nStatutoryIncome, @nBalanceBF): called by RetrieveBF
-- (clsReinvestmentAllowance_Deductible.vb) when the Deductible Reinvestment Allowance screen
-- opens and when a period is retrieved; the caller shows both values as they come, so neither is
-- ever NULL here.
--   nStatutoryIncome = the statutory income of period @sPeriod of @sYear that the allowance is
--     set against: the adjusted income of the period less the capital allowance and the
--     industrial building allowance utilised in it (Trx_CapitalAllowanceSummary) and less the
--     industrial adjustment allowance utilised in it (Trx_IndustrialAdjustmentAllowance and its
--     deductible part).
--   nBalanceBF = the allowance brought forward: the closing row (FiscalMonth 99) of the previous
--     year in Trx_ReinvestmentAllowance_Deductible, i.e. its historical adjustment + current year +
--     other adjustment - forfeited - utilised, as the screen totals a period,
--     plus the historical adjustments of the periods of @sYear before @sPeriod.
-- Adjusted income of a period: the view Select_PeriodIncome.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
)
SELECT CAST(IFNULL((SELECT SUM(V.StatutoryIncome - V.IAA - V.IAAD) FROM Select_PeriodIncome V
                    WHERE V.CompanyID = @sCompanyID AND V.FiscalYear = @sYear AND V.Period = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS nStatutoryIncome,
       CAST(IFNULL((SELECT SUM(IFNULL(R.HistoricalAdjustment, 0) + IFNULL(R.CurrentYear, 0) + IFNULL(R.OtherAdjustment, 0)
                               - IFNULL(R.AmountForfeithed, 0) - IFNULL(R.Utilised, 0))
                    FROM Trx_ReinvestmentAllowance_Deductible R, Co
                    WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = Co.PrevYear AND CAST(R.FiscalMonth AS INTEGER) = 99), 0)
          + IFNULL((SELECT SUM(IFNULL(H.HistoricalAdjustment, 0)) FROM Trx_ReinvestmentAllowance_Deductible H
                    WHERE H.CompanyID = @sCompanyID AND H.FiscalYear = @sYear
                      AND CAST(H.FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS nBalanceBF;
