-- Rpt_SubCategoryListing (@CompanyID, @FromCategory, @ToCategory): the "Sub Category Listing" of the
-- Others Listing Report screen (Rpt_Others; Sys_Report_Main row SUBCATEGORY, layout
-- Rpt_SubCategoryListing.rdlc), run by Rpt_Others.pf_ProcessReport with the values of the screen's
-- lists (Sys_Report_Detail): the company and a range of main categories (M_MainCategory codes, in
-- code order). The company's sub categories (M_SubCategory) of the main categories in the range,
-- with their main category, type of financing and depreciation rate, by main category and
-- description.
SELECT M.CategoryID, M.Description AS MainCategory, S.SubCategoryID, S.Description AS SubCategory,
       S.TypeOfFinancingCode, F.Description AS TypeOfFinancing, S.DepreciationRatePercentage, S.ThresholdAmount, S.UseThreshold
FROM M_SubCategory S
INNER JOIN M_MainCategory M ON M.CategoryID = S.CategoryID AND M.CompanyID = S.CompanyID
LEFT JOIN M_SystemParameter F ON F.ParameterID = S.TypeOfFinancingCode AND F.ParameterType = 'FINANCINGTYPE'
WHERE S.CompanyID = @CompanyID
  AND S.CategoryID BETWEEN IFNULL(@FromCategory, S.CategoryID) AND IFNULL(@ToCategory, S.CategoryID)
ORDER BY M.CategoryID, S.Description;
