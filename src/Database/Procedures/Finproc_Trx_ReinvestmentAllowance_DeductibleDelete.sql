-- Finproc_Trx_ReinvestmentAllowance_DeductibleDelete: removes the figures of the reinvestment
-- allowance recognised as deferred tax asset for a period (Trx_ReinvestmentAllowance_Deductible).
-- Caller: clsReinvestmentAllowance_Deductible.vb gf_DeleteRecord, with CompanyID, FiscalYear and
-- FiscalMonth (a number).
DELETE FROM Trx_ReinvestmentAllowance_Deductible
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
