-- Finproc_Trx_CapitalAllowance_MainUpdate (@CompanyID, @FiscalYear, @FiscalMonth, @SubCategoryID,
-- @Header, @TrxID): rewrites the sub category and header text of the capital allowance item @TrxID;
-- the year and period it was first entered stay. Callers: clsCapitalAllowanceDetails.vb
-- gf_SaveRecord (the item of the year) and updatePrevYearSumData (its closing row, FiscalMonth 99,
-- of the previous year), clsImportCapitalAllowanceDetail.vb (Excel import).
UPDATE Trx_CapitalAllowance_Main
SET SubCategoryID = @SubCategoryID,
    Header = IFNULL(@Header, '')
WHERE CompanyID = @CompanyID AND TrxID = @TrxID;
