-- Finproc_Trx_TaxWrittenDownInsert (@CompanyID, @FiscalYear, @FiscalMonth, @DataType,
-- @HistoricalAdjustment, @Additions, @Disposal, @InitialAllowance, @AnnualAllowance): adds one row
-- of the capital allowance summary (tax written down value) for a period: DataType EXPENDITURE
-- (qualifying expenditure, no allowances) or RESIDUAL (residual expenditure with the initial and
-- annual allowance). Caller: ClsTaxWrittenDown.vb gf_SaveRecord, once for each DataType, amounts
-- as text. Amounts left out are 0.
INSERT INTO Trx_TaxWrittenDown (CompanyID, FiscalYear, FiscalMonth, DataType, HistoricalAdjustment,
    Additions, Disposal, InitialAllowance, AnnualAllowance)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, @DataType, IFNULL(@HistoricalAdjustment, 0),
    IFNULL(@Additions, 0), IFNULL(@Disposal, 0), IFNULL(@InitialAllowance, 0), IFNULL(@AnnualAllowance, 0));
