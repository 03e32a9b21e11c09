-- Finproc_M_QualifyingAndNon_Select (@CompanyID, @FiscalYear, @SubCategoryID): the lower rows of
-- the expenditure list in clsMasterDetails.vb (MasterSubDetail): one row for each period of the
-- year in which the sub category has expenditures, in the columns of
-- Finproc_M_QualifyingAndNon_SelectMain.
SELECT Q.CompanyID, Q.SubCategoryID, Q.FiscalYear, Q.FinanceType, P.Description AS FinanceType2,
       M.Description AS MainCategory, S.Description AS SubCategory, Q.FiscalMonth
FROM M_QualifyingAndNon_Main Q
INNER JOIN M_SubCategory S ON S.SubCategoryID = Q.SubCategoryID AND S.CompanyID = Q.CompanyID
INNER JOIN M_MainCategory M ON M.CategoryID = S.CategoryID AND M.CompanyID = S.CompanyID
LEFT JOIN M_SystemParameter P ON P.ParameterID = Q.FinanceType
WHERE Q.CompanyID = @CompanyID AND Q.FiscalYear = @FiscalYear AND Q.SubCategoryID = @SubCategoryID
  AND CAST(Q.FiscalMonth AS INTEGER) <> 99
GROUP BY Q.CompanyID, Q.SubCategoryID, Q.FiscalYear, Q.FinanceType, P.Description, M.Description, S.Description, Q.FiscalMonth
ORDER BY CAST(Q.FiscalMonth AS INTEGER);
