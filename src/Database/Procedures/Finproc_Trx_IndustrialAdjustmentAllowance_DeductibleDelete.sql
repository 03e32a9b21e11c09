-- Finproc_Trx_IndustrialAdjustmentAllowance_DeductibleDelete: removes the figures of the industrial
-- adjustment allowance recognised as deferred tax asset for a period
-- (Trx_IndustrialAdjustmentAllowance_Deductible). Caller:
-- clsIndustrialAdjustmentAllowanceDeductible.vb gf_DeleteRecord, with CompanyID, FiscalYear and
-- FiscalMonth (a number).
DELETE FROM Trx_IndustrialAdjustmentAllowance_Deductible
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
