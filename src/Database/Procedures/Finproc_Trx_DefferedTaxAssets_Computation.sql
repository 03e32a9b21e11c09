-- Finproc_Trx_DefferedTaxAssets_Computation (@sCompanyID, @sYear, @sPeriod; OUTPUT
-- @HistoricalAdjustment, @CurrentAmount, @BfCurrentAmount, @BalanceBf): called by
-- clsDefferedTaxAssets.vb gf_RetrieveRecord when the Deferred Tax Assets Not Recognised screen
-- opens a period of @sYear. The caller shows the values as they come and totals them: total =
-- BalanceBf + HistoricalAdjustment + (BfCurrentAmount + CurrentAmount).
--   HistoricalAdjustment, CurrentAmount = the row of period @sPeriod (0 when there is none);
--   BfCurrentAmount = the sum of the amounts of the periods of the year before @sPeriod;
--   BalanceBf = the deferred tax assets not recognised brought forward into the year, the closing
--     row (FiscalMonth 99) of the previous year (historical adjustment + amount), plus the
--     historical adjustments of the periods before @sPeriod (shown in the first period only).
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Own AS (
    SELECT CAST(T.FiscalMonth AS INTEGER) AS Period, IFNULL(T.HistoricalAdjustment, 0) AS HistoricalAdjustment,
           IFNULL(T.CurrentAmount, 0) AS CurrentAmount
    FROM Trx_DefferedTaxAssets T
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear AND CAST(T.FiscalMonth AS INTEGER) <> 99
)
SELECT CAST(IFNULL((SELECT SUM(HistoricalAdjustment) FROM Own WHERE Period = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS HistoricalAdjustment,
       CAST(IFNULL((SELECT SUM(CurrentAmount) FROM Own WHERE Period = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS CurrentAmount,
       CAST(IFNULL((SELECT SUM(CurrentAmount) FROM Own WHERE Period < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS BfCurrentAmount,
       CAST(IFNULL((SELECT SUM(IFNULL(B.HistoricalAdjustment, 0) + IFNULL(B.CurrentAmount, 0))
                    FROM Trx_DefferedTaxAssets B, Co
                    WHERE B.CompanyID = @sCompanyID AND B.FiscalYear = Co.PrevYear AND CAST(B.FiscalMonth AS INTEGER) = 99), 0)
            + IFNULL((SELECT SUM(HistoricalAdjustment) FROM Own WHERE Period < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS BalanceBf;
