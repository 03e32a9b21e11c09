-- Finproc_Trx_CapitalAllowance_SubDetailUpdate (@CompanyID, @FiscalYear, @FiscalMonth,
-- @SubCategoryID, @TrxID, @ItemNo, @DataType, @HistoricalAdjustment, @Additions, @Disposal):
-- rewrites the amounts of one row of a capital allowance item for a period. Caller:
-- clsCapitalAllowanceDetails.vb gf_SaveRecord, once for each DataType.
UPDATE Trx_CapitalAllowance_SubDetail
SET SubCategoryID = @SubCategoryID,
    HistoricalAdjustment = IFNULL(@HistoricalAdjustment, 0),
    Additions = IFNULL(@Additions, 0),
    Disposal = IFNULL(@Disposal, 0)
WHERE CompanyID = @CompanyID AND TrxID = @TrxID AND ItemNo = @ItemNo AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER) AND DataType = @DataType;
