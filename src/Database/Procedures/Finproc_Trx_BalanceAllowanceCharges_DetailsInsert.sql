-- Finproc_Trx_BalanceAllowanceCharges_DetailsInsert (@TrxID, @CompanyID, @SubCategoryID,
-- @FiscalYear, @FiscalMonth, @DataType, @DisposalProceed, @Cost, @AccumulatedDepreciation, @TWDV,
-- @NotionAllowance): adds one row of a disposal for its period: DataType QUALIFYING or
-- NONQUALIFYING. Caller: clsBalancingAllowanceCharges.vb gf_SaveRecord, both rows on every save.
-- Amounts left out are 0.
INSERT INTO Trx_BalanceAllowanceCharges_Details (TrxID, CompanyID, SubCategoryID, FiscalYear, FiscalMonth,
    DataType, DisposalProceed, Cost, AccumulatedDepreciation, TWDV, NotionAllowance)
VALUES (@TrxID, @CompanyID, @SubCategoryID, @FiscalYear, @FiscalMonth, @DataType, IFNULL(@DisposalProceed, 0),
    IFNULL(@Cost, 0), IFNULL(@AccumulatedDepreciation, 0), IFNULL(@TWDV, 0), IFNULL(@NotionAllowance, 0));
