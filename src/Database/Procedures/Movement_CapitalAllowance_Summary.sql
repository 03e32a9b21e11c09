-- Movement_CapitalAllowance_Summary (@sCompanyID, @sYear, @sPeriod; OUTPUT @TotalIA, @TotalAA,
-- @TotalTaxIA, @TotalTaxAA): the initial and annual allowance of period @sPeriod of @sYear. Caller:
-- clsCapitalAllowanceSum.vb gf_RetrievePeriodSum, which shows them on the Capital Allowance Summary.
--   TotalIA, TotalAA: from the Capital Allowance Detail items (EXPENDITURE rows of the period):
--     qualifying additions x the class's initial rate, and qualifying historical adjustment +
--     additions - disposal x its annual rate (M_RateOfCapitalAllowance, percent; the class of
--     @sYear where there is one), as Finproc_Rpt_SummaryeCapitalAllowances works them out.
--   TotalTaxIA, TotalTaxAA: the initial and annual allowance of the RESIDUAL row of the period in
--     the Tax Written Down entries (Trx_TaxWrittenDown).
WITH Item AS (
    SELECT IFNULL(S.Additions, 0) AS Additions,
           IFNULL(S.HistoricalAdjustment, 0) + IFNULL(S.Additions, 0) - IFNULL(S.Disposal, 0) AS Expenditure,
           IFNULL((SELECT R.InitialAllowanceRate FROM M_RateOfCapitalAllowance R WHERE R.CompanyID = @sCompanyID AND R.ClassID = D.ClassID
                   ORDER BY (R.FiscalYear = @sYear) DESC LIMIT 1), 0) AS IARate,
           IFNULL((SELECT R.AnnualAllowanceRate FROM M_RateOfCapitalAllowance R WHERE R.CompanyID = @sCompanyID AND R.ClassID = D.ClassID
                   ORDER BY (R.FiscalYear = @sYear) DESC LIMIT 1), 0) AS AARate
    FROM Trx_CapitalAllowance_Detail D
    INNER JOIN Trx_CapitalAllowance_SubDetail S ON S.TrxID = D.TrxID AND S.ItemNo = D.ItemNo AND S.CompanyID = D.CompanyID
    WHERE D.CompanyID = @sCompanyID AND S.FiscalYear = @sYear
      AND CAST(S.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER) AND S.DataType = 'EXPENDITURE'
)
SELECT CAST(IFNULL((SELECT SUM(Additions * IARate / 100.0) FROM Item), 0) AS REAL) AS TotalIA,
       CAST(IFNULL((SELECT SUM(Expenditure * AARate / 100.0) FROM Item), 0) AS REAL) AS TotalAA,
       CAST(IFNULL((SELECT SUM(IFNULL(T.InitialAllowance, 0)) FROM Trx_TaxWrittenDown T
                    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear AND T.DataType = 'RESIDUAL'
                      AND CAST(T.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS TotalTaxIA,
       CAST(IFNULL((SELECT SUM(IFNULL(T.AnnualAllowance, 0)) FROM Trx_TaxWrittenDown T
                    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear AND T.DataType = 'RESIDUAL'
                      AND CAST(T.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS TotalTaxAA;
