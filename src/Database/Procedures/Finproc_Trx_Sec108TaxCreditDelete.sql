-- Finproc_Trx_Sec108TaxCreditDelete: removes the section 108 tax credit of a period
-- (Trx_Sec108TaxCredit). Caller: clsSec108TaxCredit.vb gf_DeleteRecord, with CompanyID,
-- FiscalYear and FiscalMonth (a number).
DELETE FROM Trx_Sec108TaxCredit
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
