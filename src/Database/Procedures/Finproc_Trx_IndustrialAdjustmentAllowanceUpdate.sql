-- Finproc_Trx_IndustrialAdjustmentAllowanceUpdate: replaces the figures of the industrial
-- adjustment allowance not recognised as deferred tax asset for a period
-- (Trx_IndustrialAdjustmentAllowance). Caller: clsIndustrialAdjustmentAllowance.vb gf_SaveRecord,
-- when the period has a row, with the parameters of
-- Finproc_Trx_IndustrialAdjustmentAllowanceInsert.
UPDATE Trx_IndustrialAdjustmentAllowance SET
    HistoricalAdjustment = CAST(IFNULL(NULLIF(@HistoricalAdjustment, ''), 0) AS REAL),
    CurrentYear = CAST(IFNULL(NULLIF(@CurrentYear, ''), 0) AS REAL),
    AmountForfeithed = CAST(IFNULL(NULLIF(@AmountForfeithed, ''), 0) AS REAL),
    OtherAdjustment = CAST(IFNULL(NULLIF(@OtherAdjustment, ''), 0) AS REAL),
    Utilised = CAST(IFNULL(NULLIF(@Utilised, ''), 0) AS REAL),
    Description = IFNULL(@Description, '')
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
