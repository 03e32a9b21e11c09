-- Finproc_Trx_CapitalAllowance_MainInsert (@CompanyID, @FiscalYear, @FiscalMonth, @SubCategoryID,
-- @Header, @TrxID; OUTPUT @TrxIDRet): adds the header of a capital allowance item
-- (Trx_CapitalAllowance_Main: its sub category, header text and the year and period it was first
-- entered) and returns its TrxID. Callers, both with TrxID '': clsCapitalAllowanceDetails.vb
-- gf_SaveRecord (Capital Allowance Detail screen) and clsImportCapitalAllowanceDetail.vb (Excel
-- import). A blank TrxID gets the next number (numeric text, numbered across all companies).
INSERT INTO Trx_CapitalAllowance_Main (TrxID, CompanyID, SubCategoryID, FiscalYear, FiscalMonth, Header)
SELECT CASE WHEN IFNULL(@TrxID, '') = ''
            THEN CAST(IFNULL((SELECT MAX(CAST(TrxID AS INTEGER)) FROM Trx_CapitalAllowance_Main), 0) + 1 AS TEXT)
            ELSE @TrxID END,
       @CompanyID, @SubCategoryID, @FiscalYear, @FiscalMonth, IFNULL(@Header, '');

SELECT TrxID AS TrxIDRet FROM Trx_CapitalAllowance_Main WHERE rowid = last_insert_rowid();
