-- Finproc_Trx_InvestmentTaxAllowance_Deductible_Computation (@sCompanyID, @sYear, @sPeriod; OUTPUT
-- @nComputedAmount, @nBalanceBF, @cbfHistoricalAdjustment, @cbfCurrentYear, @cbfOtherAdjustment,
-- @cbfAmountForfeithed, @cbfUtilised, @HistoricalAdjustment, @CurrentYear, @OtherAdjustment,
-- @AmountForfeithed, @Utilised): called by clsInvestmentTaxAllowanceDeductible.vb gf_RetrieveRecord
-- when the Deductible Investment Tax Allowance screen opens a period; the caller shows the values
-- as they come, so none is ever NULL here.
--   nComputedAmount = the statutory income of period @sPeriod of @sYear that the allowance is set
--     against (shown as Statutory Income): the adjusted income of the period (defined below) less the
--     capital allowance and the industrial building allowance utilised in it
--     (Trx_CapitalAllowanceSummary) and less the industrial adjustment allowance utilised in it
--     (Trx_IndustrialAdjustmentAllowance and its deductible part), as for the reinvestment allowance.
--   nBalanceBF = the allowance brought forward: the closing row (FiscalMonth 99) of the previous
--     year in Trx_InvestmentTaxAllowance_Deductible, i.e. its historical adjustment + current year +
--     other adjustment - forfeited - utilised, as the screen totals a period,
--     plus the historical adjustments of the periods of @sYear before @sPeriod.
--   cbf* = the sums of the periods of @sYear before @sPeriod in
--     Trx_InvestmentTaxAllowance_Deductible; the plain HistoricalAdjustment .. Utilised = the row of
--     period @sPeriod (0 when there is none). The screen adds each cbf sum to the period's figure.
-- Adjusted income of a period: the view Select_PeriodIncome.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Own AS (
    SELECT T.* FROM Trx_InvestmentTaxAllowance_Deductible T
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear AND CAST(T.FiscalMonth AS INTEGER) <> 99
),
Fig AS (
    SELECT IFNULL(SUM(V.AdjustedIncome), 0) AS NetAdj, IFNULL(SUM(V.CA), 0) AS CA, IFNULL(SUM(V.IBA), 0) AS IBA,
           IFNULL(SUM(V.IAA + V.IAAD), 0) AS IAA
    FROM Select_PeriodIncome V
    WHERE V.CompanyID = @sCompanyID AND V.FiscalYear = @sYear AND V.Period = CAST(@sPeriod AS INTEGER)
)
SELECT
       CAST(Fig.NetAdj - Fig.CA - Fig.IBA - Fig.IAA AS REAL) AS nComputedAmount,
       CAST(IFNULL((SELECT SUM(IFNULL(B.HistoricalAdjustment, 0) + IFNULL(B.CurrentYear, 0) + IFNULL(B.OtherAdjustment, 0)
                               - IFNULL(B.AmountForfeithed, 0) - IFNULL(B.Utilised, 0))
                    FROM Trx_InvestmentTaxAllowance_Deductible B, Co
                    WHERE B.CompanyID = @sCompanyID AND B.FiscalYear = Co.PrevYear AND CAST(B.FiscalMonth AS INTEGER) = 99), 0)
          + IFNULL((SELECT SUM(HistoricalAdjustment) FROM Own WHERE CAST(FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS nBalanceBF,
       CAST(IFNULL((SELECT SUM(HistoricalAdjustment) FROM Own WHERE CAST(FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS cbfHistoricalAdjustment,
       CAST(IFNULL((SELECT SUM(CurrentYear) FROM Own WHERE CAST(FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS cbfCurrentYear,
       CAST(IFNULL((SELECT SUM(OtherAdjustment) FROM Own WHERE CAST(FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS cbfOtherAdjustment,
       CAST(IFNULL((SELECT SUM(AmountForfeithed) FROM Own WHERE CAST(FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS cbfAmountForfeithed,
       CAST(IFNULL((SELECT SUM(Utilised) FROM Own WHERE CAST(FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS cbfUtilised,
       CAST(IFNULL((SELECT SUM(HistoricalAdjustment) FROM Own WHERE CAST(FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS HistoricalAdjustment,
       CAST(IFNULL((SELECT SUM(CurrentYear) FROM Own WHERE CAST(FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS CurrentYear,
       CAST(IFNULL((SELECT SUM(OtherAdjustment) FROM Own WHERE CAST(FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS OtherAdjustment,
       CAST(IFNULL((SELECT SUM(AmountForfeithed) FROM Own WHERE CAST(FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS AmountForfeithed,
       CAST(IFNULL((SELECT SUM(Utilised) FROM Own WHERE CAST(FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS Utilised
FROM Fig;
