-- Finproc_M_MainCategoryInsert (@CompanyID, @CategoryID, @Description; OUTPUT @CategoryIDRet): adds a
-- main category of a company (M_MainCategory) and returns its CategoryID. Callers: clsMainCategory.vb
-- gf_SaveRecord (CategoryID ''), clsImportQualifyingAndNon.vb and clsImportCapitalAllowanceDetail.vb
-- pf_InsertMainCategoryRecord (CategoryID left unset). A blank CategoryID gets the next number:
-- category ids are numeric text, numbered across all companies.
INSERT INTO M_MainCategory (CategoryID, CompanyID, Description)
SELECT CASE WHEN IFNULL(@CategoryID, '') = ''
            THEN CAST(IFNULL((SELECT MAX(CAST(CategoryID AS INTEGER)) FROM M_MainCategory), 0) + 1 AS TEXT)
            ELSE @CategoryID END,
       @CompanyID, IFNULL(@Description, '');

SELECT CategoryID AS CategoryIDRet FROM M_MainCategory WHERE rowid = last_insert_rowid();
