-- Finproc_Trx_Sec108TaxCreditInsert: adds the section 108 tax credit of a period
-- (Trx_Sec108TaxCredit): its historical adjustment, the credit added and the credit utilised.
-- Caller: clsSec108TaxCredit.vb gf_SaveRecord, when the period has no row, with CompanyID,
-- FiscalYear, FiscalMonth (a number), HistoricalAdjustment (the text of a number), Addition and
-- Utilised (numbers).
INSERT INTO Trx_Sec108TaxCredit (CompanyID, FiscalYear, FiscalMonth, HistoricalAdjustment, Addition, Utilised)
VALUES (@CompanyID, @FiscalYear, CAST(@FiscalMonth AS TEXT),
    CAST(IFNULL(NULLIF(@HistoricalAdjustment, ''), 0) AS REAL), IFNULL(@Addition, 0), IFNULL(@Utilised, 0));
