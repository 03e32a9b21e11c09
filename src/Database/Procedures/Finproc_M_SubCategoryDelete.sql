-- Finproc_M_SubCategoryDelete (@CompanyID, @SubCategoryID): removes a sub category. Caller:
-- clsSubCategory.vb gf_DeleteRecord, after Finproc_M_SelectExitSubCategory found it unused.
DELETE FROM M_SubCategory WHERE CompanyID = @CompanyID AND SubCategoryID = @SubCategoryID;
