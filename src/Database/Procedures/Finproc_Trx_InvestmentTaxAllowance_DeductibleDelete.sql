-- Finproc_Trx_InvestmentTaxAllowance_DeductibleDelete: removes the figures of the investment tax
-- allowance recognised as deferred tax asset for a period (Trx_InvestmentTaxAllowance_Deductible).
-- Caller: clsInvestmentTaxAllowanceDeductible.vb gf_DeleteRecord, with CompanyID, FiscalYear and
-- FiscalMonth (a number).
DELETE FROM Trx_InvestmentTaxAllowance_Deductible
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
