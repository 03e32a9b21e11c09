-- Finproc_Trx_CapitalAllowance_SubDetailInsert (@CompanyID, @FiscalYear, @FiscalMonth,
-- @SubCategoryID, @TrxID, @ItemNo, @DataType, @HistoricalAdjustment, @Additions, @Disposal): adds
-- one row of a capital allowance item for a period (Trx_CapitalAllowance_SubDetail): DataType
-- EXPENDITURE (qualifying expenditure) or RESIDUAL (residual expenditure). Callers, each writing
-- both rows of a period: clsCapitalAllowanceDetails.vb gf_SaveRecord and
-- clsImportCapitalAllowanceDetail.vb. Amounts left out are 0.
INSERT INTO Trx_CapitalAllowance_SubDetail (TrxID, ItemNo, CompanyID, FiscalYear, FiscalMonth, SubCategoryID,
    DataType, HistoricalAdjustment, Additions, Disposal)
VALUES (@TrxID, @ItemNo, @CompanyID, @FiscalYear, @FiscalMonth, @SubCategoryID, @DataType,
    IFNULL(@HistoricalAdjustment, 0), IFNULL(@Additions, 0), IFNULL(@Disposal, 0));
