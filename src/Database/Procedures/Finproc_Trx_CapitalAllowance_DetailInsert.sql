-- Finproc_Trx_CapitalAllowance_DetailInsert (@CompanyID, @FiscalYear, @FiscalMonth, @SubCategoryID,
-- @TrxID, @ClassID, @Description, @YearOfPurchase, @ItemNo, @UseFormula; OUTPUT @ItemNoRet): adds
-- the item of a capital allowance header (Trx_CapitalAllowance_Detail: description, capital
-- allowance class, year of purchase) and returns its ItemNo. Callers, both with ItemNo '':
-- clsCapitalAllowanceDetails.vb gf_SaveRecord and clsImportCapitalAllowanceDetail.vb. A blank
-- ItemNo gets the next number (numeric text, numbered across all companies).
INSERT INTO Trx_CapitalAllowance_Detail (TrxID, ItemNo, CompanyID, FiscalYear, FiscalMonth, SubCategoryID,
    ClassID, Description, YearOfPurchase, UseFormula)
SELECT @TrxID,
       CASE WHEN IFNULL(@ItemNo, '') = ''
            THEN CAST(IFNULL((SELECT MAX(CAST(ItemNo AS INTEGER)) FROM Trx_CapitalAllowance_Detail), 0) + 1 AS TEXT)
            ELSE @ItemNo END,
       @CompanyID, @FiscalYear, @FiscalMonth, @SubCategoryID, IFNULL(@ClassID, ''), IFNULL(@Description, ''),
       IFNULL(@YearOfPurchase, ''), IFNULL(@UseFormula, 0);

SELECT ItemNo AS ItemNoRet FROM Trx_CapitalAllowance_Detail WHERE rowid = last_insert_rowid();
