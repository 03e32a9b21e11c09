-- Finproc_Trx_Sec108TaxCredit_Computation (@sCompanyID, @sYear, @sPeriod; OUTPUT
-- @HistoricalAdjustment, @AdditionAmount, @BfAdditionAmount, @UtilisedAmount, @BfUtilisedAmount,
-- @BalanceBf): called by clsSec108TaxCredit.vb gf_RetrieveRecord when the Section 108 Tax Credit
-- screen opens a period of @sYear. The caller shows the values as they come and totals them:
-- balance carried forward = BalanceBf + HistoricalAdjustment + (BfAdditionAmount + AdditionAmount)
-- - (BfUtilisedAmount + UtilisedAmount).
--   HistoricalAdjustment, AdditionAmount, UtilisedAmount = the row of period @sPeriod (0 when there
--     is none);
--   BfAdditionAmount, BfUtilisedAmount = the sums of the periods of the year before @sPeriod;
--   BalanceBf = the credit brought forward into the year, the closing row (FiscalMonth 99) of the
--     previous year (historical adjustment + addition - utilised), plus the historical adjustments
--     of the periods before @sPeriod (shown in the first period only), so that the balance carried
--     forward is that of Finproc_Rpt_Section108.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Own AS (
    SELECT CAST(T.FiscalMonth AS INTEGER) AS Period, IFNULL(T.HistoricalAdjustment, 0) AS HistoricalAdjustment,
           IFNULL(T.Addition, 0) AS Addition, IFNULL(T.Utilised, 0) AS Utilised
    FROM Trx_Sec108TaxCredit T
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear AND CAST(T.FiscalMonth AS INTEGER) <> 99
)
SELECT CAST(IFNULL((SELECT SUM(HistoricalAdjustment) FROM Own WHERE Period = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS HistoricalAdjustment,
       CAST(IFNULL((SELECT SUM(Addition) FROM Own WHERE Period = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS AdditionAmount,
       CAST(IFNULL((SELECT SUM(Addition) FROM Own WHERE Period < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS BfAdditionAmount,
       CAST(IFNULL((SELECT SUM(Utilised) FROM Own WHERE Period = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS UtilisedAmount,
       CAST(IFNULL((SELECT SUM(Utilised) FROM Own WHERE Period < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS BfUtilisedAmount,
       CAST(IFNULL((SELECT SUM(IFNULL(B.HistoricalAdjustment, 0) + IFNULL(B.Addition, 0) - IFNULL(B.Utilised, 0))
                    FROM Trx_Sec108TaxCredit B, Co
                    WHERE B.CompanyID = @sCompanyID AND B.FiscalYear = Co.PrevYear AND CAST(B.FiscalMonth AS INTEGER) = 99), 0)
            + IFNULL((SELECT SUM(HistoricalAdjustment) FROM Own WHERE Period < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS BalanceBf;
