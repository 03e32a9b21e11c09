-- Finproc_M_QualifyingAndNon_DetailsInsert (@CompanyID, @Description, @FiscalYear, @FiscalMonth,
-- @DataType, @CodeType, @FromSubCategoryID, @ToSubCategoryID, @Amount, @FromType, @ToType,
-- @TransferID; OUTPUT @TransferIDRet): adds one line of a transfer between sub categories
-- (M_QualifyingAndNon_Details) and returns its TransferID. Caller: ClsTransfer.vb gf_SaveRecord,
-- four times for one transfer: the first call passes TransferID '' and gets the next number
-- (numeric text, numbered across all companies), the other three pass the number returned.
INSERT INTO M_QualifyingAndNon_Details (TransferID, CompanyID, FiscalYear, FiscalMonth, Description,
    DataType, CodeType, FromSubCategoryID, ToSubCategoryID, Amount, FromType, ToType)
SELECT CASE WHEN IFNULL(@TransferID, '') = ''
            THEN CAST(IFNULL((SELECT MAX(CAST(TransferID AS INTEGER)) FROM M_QualifyingAndNon_Details), 0) + 1 AS TEXT)
            ELSE @TransferID END,
       @CompanyID, @FiscalYear, @FiscalMonth, IFNULL(@Description, ''), @DataType, @CodeType,
       @FromSubCategoryID, @ToSubCategoryID, IFNULL(@Amount, 0), @FromType, @ToType;

SELECT TransferID AS TransferIDRet FROM M_QualifyingAndNon_Details WHERE rowid = last_insert_rowid();
