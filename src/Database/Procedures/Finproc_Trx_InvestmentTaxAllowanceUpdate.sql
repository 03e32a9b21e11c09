-- Finproc_Trx_InvestmentTaxAllowanceUpdate: replaces the figures of the investment tax allowance
-- (Schedule J-2-1) for a period (Trx_InvestmentTaxAllowance). Caller: clsInvestmentTaxAllowance.vb
-- gf_SaveRecord, when the period has a row, with the parameters of
-- Finproc_Trx_InvestmentTaxAllowanceInsert.
UPDATE Trx_InvestmentTaxAllowance SET
    HistoricalAdjustment = CAST(IFNULL(NULLIF(@HistoricalAdjustment, ''), 0) AS REAL),
    CurrentYear = CAST(IFNULL(NULLIF(@CurrentYear, ''), 0) AS REAL),
    AmountForfeithed = CAST(IFNULL(NULLIF(@AmountForfeithed, ''), 0) AS REAL),
    OtherAdjustment = CAST(IFNULL(NULLIF(@OtherAdjustment, ''), 0) AS REAL),
    Utilised = CAST(IFNULL(NULLIF(@Utilised, ''), 0) AS REAL),
    Description = IFNULL(@Description, '')
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
