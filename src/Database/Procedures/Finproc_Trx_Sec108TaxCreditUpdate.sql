-- Finproc_Trx_Sec108TaxCreditUpdate: replaces the amounts of the section 108 tax credit of a
-- period (Trx_Sec108TaxCredit). Caller: clsSec108TaxCredit.vb gf_SaveRecord, when the period has
-- a row, with the parameters of Finproc_Trx_Sec108TaxCreditInsert.
UPDATE Trx_Sec108TaxCredit SET
    HistoricalAdjustment = CAST(IFNULL(NULLIF(@HistoricalAdjustment, ''), 0) AS REAL),
    Addition = IFNULL(@Addition, 0), Utilised = IFNULL(@Utilised, 0)
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
