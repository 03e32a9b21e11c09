-- Finproc_Trx_IndustrialAdjustmentAllowanceDelete: removes the figures of the industrial adjustment
-- allowance not recognised as deferred tax asset for a period (Trx_IndustrialAdjustmentAllowance).
-- Caller: clsIndustrialAdjustmentAllowance.vb gf_DeleteRecord, with CompanyID, FiscalYear and
-- FiscalMonth (a number).
DELETE FROM Trx_IndustrialAdjustmentAllowance
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
