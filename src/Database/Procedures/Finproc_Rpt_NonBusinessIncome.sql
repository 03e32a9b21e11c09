-- Finproc_Rpt_NonBusinessIncome (@sYear, @sPeriod, @sCompanyID, @PrevYear, @PrevMonth, @ItemDesc1,
-- @ItemDesc2, @bReturnResult): called by clsReport.gf_LoadReport(Rpt_NonBusinessIncome)
-- (clsReport.vb) for the report "Non-Business Income" (Rpt_NonBIncome.rdlc), Schedule E. One row
-- for each item (M_AccCode, GroupType 'E') whose description lies from that of item @ItemDesc1 to
-- that of item @ItemDesc2 (the screen lists the items by description; all items when a bound is
-- left out) and that has an entry in Trx_NonBusinessIncome for period @sPeriod of @sYear, in
-- description order: the closing balance it starts from (its entry for period @PrevMonth of
-- @PrevYear, as the caller gives them), the historical adjustment, the income of the current year,
-- the tax deducted at source and the closing balance.
WITH Rng AS (
    SELECT (SELECT A.Description FROM M_AccCode A WHERE A.CompanyID = @sCompanyID AND A.AccCode = CAST(@ItemDesc1 AS INTEGER)) AS FromDesc,
           (SELECT A.Description FROM M_AccCode A WHERE A.CompanyID = @sCompanyID AND A.AccCode = CAST(@ItemDesc2 AS INTEGER)) AS ToDesc
),
Item AS (
    SELECT A.AccCode, A.Description FROM M_AccCode A, Rng
    WHERE A.CompanyID = @sCompanyID AND A.GroupType = 'E'
      AND A.Description BETWEEN IFNULL(Rng.FromDesc, A.Description) AND IFNULL(Rng.ToDesc, A.Description)
),
Cur AS (
    SELECT T.AccCode, SUM(IFNULL(T.HistoricalAdjustment, 0)) AS HistoricalAdjustment,
           SUM(IFNULL(T.IncomeCurrentYear, 0)) AS IncomeCurrentYear, SUM(IFNULL(T.TaxAtSource, 0)) AS TaxAtSource,
           SUM(IFNULL(T.ClosingBalance, 0)) AS ClosingBalance
    FROM Trx_NonBusinessIncome T
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear AND CAST(T.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
    GROUP BY T.AccCode
),
Prev AS (
    SELECT T.AccCode, SUM(IFNULL(T.ClosingBalance, 0)) AS ClosingBalance
    FROM Trx_NonBusinessIncome T
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @PrevYear AND CAST(T.FiscalMonth AS INTEGER) = CAST(@PrevMonth AS INTEGER)
    GROUP BY T.AccCode
)
SELECT I.AccCode, I.Description, @sYear AS FiscalYear, @sPeriod AS FiscalMonth,
       CAST(IFNULL(P.ClosingBalance, 0) AS REAL) AS BalanceBF,
       CAST(C.HistoricalAdjustment AS REAL) AS HistoricalAdjustment,
       CAST(C.IncomeCurrentYear AS REAL) AS IncomeCurrentYear,
       CAST(C.TaxAtSource AS REAL) AS TaxAtSource,
       CAST(C.ClosingBalance AS REAL) AS ClosingBalance
FROM Item I INNER JOIN Cur C ON C.AccCode = I.AccCode
LEFT JOIN Prev P ON P.AccCode = I.AccCode
ORDER BY I.Description;
