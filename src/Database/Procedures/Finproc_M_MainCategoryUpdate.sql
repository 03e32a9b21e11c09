-- Finproc_M_MainCategoryUpdate (@CompanyID, @CategoryID, @Description): renames a main category.
-- Caller: clsMainCategory.vb gf_SaveRecord.
UPDATE M_MainCategory SET Description = IFNULL(@Description, '')
WHERE CompanyID = @CompanyID AND CategoryID = @CategoryID;
