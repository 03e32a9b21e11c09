-- Finproc_M_QualifyingAndNon_SelectMain (@CompanyID, @FiscalYear): the upper rows of the
-- expenditure list in clsMasterDetails.vb (gf_SubDetail, DataGridMasterDetail): one row for each
-- sub category with expenditures in the year, with its latest period, in the columns
-- CompanyID, SubCategoryID, FiscalYear, FinanceType, FinanceType2, MainCategory, SubCategory,
-- FiscalMonth.
SELECT Q.CompanyID, Q.SubCategoryID, Q.FiscalYear, S.TypeOfFinancingCode AS FinanceType,
       P.Description AS FinanceType2, M.Description AS MainCategory, S.Description AS SubCategory,
       CAST(MAX(CAST(Q.FiscalMonth AS INTEGER)) AS TEXT) AS FiscalMonth
FROM M_QualifyingAndNon_Main Q
INNER JOIN M_SubCategory S ON S.SubCategoryID = Q.SubCategoryID AND S.CompanyID = Q.CompanyID
INNER JOIN M_MainCategory M ON M.CategoryID = S.CategoryID AND M.CompanyID = S.CompanyID
LEFT JOIN M_SystemParameter P ON P.ParameterID = S.TypeOfFinancingCode
WHERE Q.CompanyID = @CompanyID AND Q.FiscalYear = @FiscalYear AND CAST(Q.FiscalMonth AS INTEGER) <> 99
GROUP BY Q.CompanyID, Q.SubCategoryID, Q.FiscalYear, S.TypeOfFinancingCode, P.Description, M.Description, S.Description
ORDER BY M.Description, S.Description;
