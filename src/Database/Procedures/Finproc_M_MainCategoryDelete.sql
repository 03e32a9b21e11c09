-- Finproc_M_MainCategoryDelete (@CompanyID, @CategoryID): removes a main category. Caller:
-- clsMainCategory.vb gf_DeleteRecord, which shows ErrorMessageDeleteMainCat when the procedure
-- fails. It fails, deleting nothing, while a sub category of the company is under the category:
-- the marker row for that case breaks the NOT NULL rule of its temporary table, which raises
-- the error (SQLite raises errors only inside triggers).
CREATE TEMP TABLE IF NOT EXISTS MainCategoryInUse (CategoryID NVARCHAR(20) NOT NULL);
INSERT INTO MainCategoryInUse
SELECT NULL WHERE EXISTS (SELECT 1 FROM M_SubCategory WHERE CompanyID = @CompanyID AND CategoryID = @CategoryID);

DELETE FROM M_MainCategory WHERE CompanyID = @CompanyID AND CategoryID = @CategoryID;
