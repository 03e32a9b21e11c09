-- Finproc_Rpt_ScheduleCapitalAllowances (@sYear, @sPeriod, @sCompanyID, @bReturnResult,
-- @sSubCategoryID): called by clsReport.gf_LoadReport(Rpt_CapitalAllowance) (clsReport.vb) for the
-- report "Schedule Of Capital Allowance (Provisional)" (Rpt_ScheduleCapitalAllowance.rdlc); the
-- caller leaves @sSubCategoryID out, which means every sub category. One row for each capital
-- allowance item (Trx_CapitalAllowance_Detail, an item being its sub category, header and
-- description) entered in @sYear up to period @sPeriod or carried into the year by the closing rows
-- (FiscalMonth 99) of the previous year, in sub category, header and description order: its class
-- and the class's initial and annual allowance rates (M_RateOfCapitalAllowance, percentages, the
-- row of @sYear where there is one), qualifying expenditure (DataType EXPENDITURE) and residual
-- expenditure (DataType RESIDUAL) each brought forward (historical adjustment + additions -
-- disposal of the closing rows of the previous year), with the historical adjustment, additions
-- and disposal of the year to the period and carried forward; the initial allowance (qualifying
-- additions x initial rate), the annual allowance (qualifying expenditure carried forward x annual
-- rate, no more than the residual expenditure left after the initial allowance) and the residual
-- expenditure carried forward after both allowances.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Line AS (
    SELECT M.SubCategoryID, IFNULL(M.Header, '') AS Header, D.Description, D.ClassID, D.YearOfPurchase,
           CASE WHEN M.FiscalYear = @sYear THEN 1 ELSE 0 END AS Current_, S.DataType,
           IFNULL(S.HistoricalAdjustment, 0) AS HistoricalAdjustment, IFNULL(S.Additions, 0) AS Additions,
           IFNULL(S.Disposal, 0) AS Disposal
    FROM Trx_CapitalAllowance_Main M
    INNER JOIN Trx_CapitalAllowance_Detail D ON D.TrxID = M.TrxID AND D.CompanyID = M.CompanyID
    LEFT JOIN Trx_CapitalAllowance_SubDetail S ON S.TrxID = D.TrxID AND S.ItemNo = D.ItemNo AND S.CompanyID = D.CompanyID
    , Co
    WHERE M.CompanyID = @sCompanyID AND (@sSubCategoryID IS NULL OR M.SubCategoryID = @sSubCategoryID)
      AND ((M.FiscalYear = @sYear AND CAST(M.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER))
           OR (M.FiscalYear = Co.PrevYear AND CAST(M.FiscalMonth AS INTEGER) = 99))
),
Item AS (
    SELECT L.SubCategoryID, L.Header, L.Description, MAX(L.ClassID) AS ClassID, MAX(L.YearOfPurchase) AS YearOfPurchase,
           SUM(CASE WHEN L.DataType = 'EXPENDITURE' AND L.Current_ = 0 THEN L.HistoricalAdjustment + L.Additions - L.Disposal ELSE 0 END) AS QBF,
           SUM(CASE WHEN L.DataType = 'EXPENDITURE' AND L.Current_ = 1 THEN L.HistoricalAdjustment ELSE 0 END) AS QHA,
           SUM(CASE WHEN L.DataType = 'EXPENDITURE' AND L.Current_ = 1 THEN L.Additions ELSE 0 END) AS QAdd,
           SUM(CASE WHEN L.DataType = 'EXPENDITURE' AND L.Current_ = 1 THEN L.Disposal ELSE 0 END) AS QDisp,
           SUM(CASE WHEN L.DataType = 'RESIDUAL' AND L.Current_ = 0 THEN L.HistoricalAdjustment + L.Additions - L.Disposal ELSE 0 END) AS RBF,
           SUM(CASE WHEN L.DataType = 'RESIDUAL' AND L.Current_ = 1 THEN L.HistoricalAdjustment ELSE 0 END) AS RHA,
           SUM(CASE WHEN L.DataType = 'RESIDUAL' AND L.Current_ = 1 THEN L.Additions ELSE 0 END) AS RAdd,
           SUM(CASE WHEN L.DataType = 'RESIDUAL' AND L.Current_ = 1 THEN L.Disposal ELSE 0 END) AS RDisp
    FROM Line L
    GROUP BY L.SubCategoryID, L.Header, L.Description
),
Rated AS (
    SELECT I.*,
           IFNULL((SELECT R.InitialAllowanceRate FROM M_RateOfCapitalAllowance R WHERE R.CompanyID = @sCompanyID AND R.ClassID = I.ClassID
                   ORDER BY (R.FiscalYear = @sYear) DESC LIMIT 1), 0) AS IARate,
           IFNULL((SELECT R.AnnualAllowanceRate FROM M_RateOfCapitalAllowance R WHERE R.CompanyID = @sCompanyID AND R.ClassID = I.ClassID
                   ORDER BY (R.FiscalYear = @sYear) DESC LIMIT 1), 0) AS AARate
    FROM Item I
),
Computed AS (
    SELECT R.*, R.QBF + R.QHA + R.QAdd - R.QDisp AS QCF, R.QAdd * R.IARate / 100.0 AS IA,
           R.RBF + R.RHA + R.RAdd - R.RDisp AS RBeforeIA
    FROM Rated R
),
Allowed AS (
    SELECT C.*, MAX(MIN(C.QCF * C.AARate / 100.0, C.RBeforeIA - C.IA), 0) AS AA FROM Computed C
)
SELECT A.SubCategoryID, S.Description AS SubCategory, A.Header, A.Description, A.ClassID, A.YearOfPurchase,
       CAST(A.IARate AS REAL) AS InitialAllowanceRate, CAST(A.AARate AS REAL) AS AnnualAllowanceRate,
       CAST(A.QBF AS REAL) AS QualifyingExpenditureBF, CAST(A.QHA AS REAL) AS QualifyingHistoricalAdjustment,
       CAST(A.QAdd AS REAL) AS QualifyingAdditions, CAST(A.QDisp AS REAL) AS QualifyingDisposal,
       CAST(A.QCF AS REAL) AS QualifyingExpenditureCF,
       CAST(A.RBF AS REAL) AS ResidualExpenditureBF, CAST(A.RHA AS REAL) AS ResidualHistoricalAdjustment,
       CAST(A.RAdd AS REAL) AS ResidualAdditions, CAST(A.RDisp AS REAL) AS ResidualDisposal,
       CAST(A.IA AS REAL) AS InitialAllowance, CAST(A.AA AS REAL) AS AnnualAllowance,
       CAST(A.RBeforeIA - A.IA - A.AA AS REAL) AS ResidualExpenditureCF
FROM Allowed A
LEFT JOIN M_SubCategory S ON S.SubCategoryID = A.SubCategoryID AND S.CompanyID = @sCompanyID
ORDER BY S.Description, A.Header, A.Description;
