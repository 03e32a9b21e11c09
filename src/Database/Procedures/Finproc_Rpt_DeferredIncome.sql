-- Finproc_Rpt_DeferredIncome (@sYear, @sPeriod, @sCompanyID, @PrevYear, @PrevMonth, @ItemDesc1,
-- @ItemDesc2, @bReturnResult): called by clsReport.gf_LoadReport(Rpt_DeferredIncome) (clsReport.vb)
-- for the report "Deferred Income (Temporary Difference)" (Rpt_DeferredIncome.rdlc), Schedule B-3.
-- One row for each item (M_AccCode, GroupType 'B-3') whose code lies from @ItemDesc1 to @ItemDesc2
-- (the item codes the screen's two lists hold; all items when a bound is left out) and that has an
-- entry in Trx_DeferredIncomeTD for period @sPeriod of @sYear, in code order: the closing balance it
-- starts from (its entry for period @PrevMonth of @PrevYear, which the caller works out: the period
-- before, or the last period of the previous year), the historical adjustment, the movement of the
-- period (closing balance less historical adjustment less the balance it starts from, as the
-- adjusted income takes it) and the closing balance.
WITH Item AS (
    SELECT A.AccCode, A.Description FROM M_AccCode A
    WHERE A.CompanyID = @sCompanyID AND A.GroupType = 'B-3'
      AND A.AccCode BETWEEN CAST(IFNULL(@ItemDesc1, A.AccCode) AS INTEGER) AND CAST(IFNULL(@ItemDesc2, A.AccCode) AS INTEGER)
),
Cur AS (
    SELECT T.AccCode, SUM(IFNULL(T.HistoricalAdjustment, 0)) AS HistoricalAdjustment, SUM(IFNULL(T.ClosingBalance, 0)) AS ClosingBalance
    FROM Trx_DeferredIncomeTD T
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear AND CAST(T.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
    GROUP BY T.AccCode
),
Prev AS (
    SELECT T.AccCode, SUM(IFNULL(T.ClosingBalance, 0)) AS ClosingBalance
    FROM Trx_DeferredIncomeTD T
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @PrevYear AND CAST(T.FiscalMonth AS INTEGER) = CAST(@PrevMonth AS INTEGER)
    GROUP BY T.AccCode
)
SELECT I.AccCode, I.Description, @sYear AS FiscalYear, @sPeriod AS FiscalMonth,
       CAST(IFNULL(P.ClosingBalance, 0) AS REAL) AS BalanceBF,
       CAST(C.HistoricalAdjustment AS REAL) AS HistoricalAdjustment,
       CAST(C.ClosingBalance - C.HistoricalAdjustment - IFNULL(P.ClosingBalance, 0) AS REAL) AS Movement,
       CAST(C.ClosingBalance AS REAL) AS ClosingBalance
FROM Item I INNER JOIN Cur C ON C.AccCode = I.AccCode
LEFT JOIN Prev P ON P.AccCode = I.AccCode
ORDER BY I.AccCode;
