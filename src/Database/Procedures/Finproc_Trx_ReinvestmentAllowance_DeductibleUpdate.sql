-- Finproc_Trx_ReinvestmentAllowance_DeductibleUpdate: replaces the figures of the reinvestment
-- allowance recognised as deferred tax asset for a period (Trx_ReinvestmentAllowance_Deductible).
-- Caller: clsReinvestmentAllowance_Deductible.vb gf_SaveRecord, when the period has a row, with the
-- parameters of Finproc_Trx_ReinvestmentAllowance_DeductibleInsert.
UPDATE Trx_ReinvestmentAllowance_Deductible SET
    HistoricalAdjustment = CAST(IFNULL(NULLIF(@HistoricalAdjustment, ''), 0) AS REAL),
    CurrentYear = CAST(IFNULL(NULLIF(@CurrentYear, ''), 0) AS REAL),
    AmountForfeithed = CAST(IFNULL(NULLIF(@AmountForfeithed, ''), 0) AS REAL),
    OtherAdjustment = CAST(IFNULL(NULLIF(@OtherAdjustment, ''), 0) AS REAL),
    Utilised = CAST(IFNULL(NULLIF(@Utilised, ''), 0) AS REAL),
    Description = IFNULL(@Description, '')
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
