-- Finproc_Trx_CapitalAllowance_DetailUpdate (@CompanyID, @FiscalYear, @FiscalMonth, @SubCategoryID,
-- @TrxID, @ClassID, @Description, @YearOfPurchase, @ItemNo, @UseFormula): rewrites the item @ItemNo
-- of header @TrxID; the year and period it was first entered stay. Callers:
-- clsCapitalAllowanceDetails.vb gf_SaveRecord and updatePrevYearSumData (the item's closing row of
-- the previous year, with that year's class of the same name), clsImportCapitalAllowanceDetail.vb.
UPDATE Trx_CapitalAllowance_Detail
SET SubCategoryID = @SubCategoryID,
    ClassID = IFNULL(@ClassID, ''),
    Description = IFNULL(@Description, ''),
    YearOfPurchase = IFNULL(@YearOfPurchase, ''),
    UseFormula = IFNULL(@UseFormula, 0)
WHERE CompanyID = @CompanyID AND TrxID = @TrxID AND ItemNo = @ItemNo;
