-- Finproc_M_QualifyingAndNon_DetailsUpdate (@CompanyID, @Description, @FiscalYear, @FiscalMonth,
-- @DataType, @CodeType, @FromSubCategoryID, @ToSubCategoryID, @Amount, @FromType, @ToType,
-- @TransferID): rewrites the line of a transfer with the given DataType and CodeType. Caller:
-- ClsTransfer.vb gf_SaveRecord, once for each of the four lines.
UPDATE M_QualifyingAndNon_Details
SET FiscalMonth = @FiscalMonth,
    Description = IFNULL(@Description, ''),
    FromSubCategoryID = @FromSubCategoryID,
    ToSubCategoryID = @ToSubCategoryID,
    Amount = IFNULL(@Amount, 0),
    FromType = @FromType,
    ToType = @ToType
WHERE CompanyID = @CompanyID AND TransferID = @TransferID AND FiscalYear = @FiscalYear
  AND DataType = @DataType AND CodeType = @CodeType;
