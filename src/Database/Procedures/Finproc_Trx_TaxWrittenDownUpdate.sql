-- Finproc_Trx_TaxWrittenDownUpdate (@CompanyID, @FiscalYear, @FiscalMonth, @DataType,
-- @HistoricalAdjustment, @Additions, @Disposal, @InitialAllowance, @AnnualAllowance): rewrites the
-- amounts of one row of the capital allowance summary for a period. Caller: ClsTaxWrittenDown.vb
-- gf_SaveRecord, once for each DataType.
UPDATE Trx_TaxWrittenDown
SET HistoricalAdjustment = IFNULL(@HistoricalAdjustment, 0),
    Additions = IFNULL(@Additions, 0),
    Disposal = IFNULL(@Disposal, 0),
    InitialAllowance = IFNULL(@InitialAllowance, 0),
    AnnualAllowance = IFNULL(@AnnualAllowance, 0)
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER) AND DataType = @DataType;
