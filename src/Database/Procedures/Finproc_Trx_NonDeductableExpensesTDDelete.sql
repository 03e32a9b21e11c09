-- Finproc_Trx_NonDeductableExpensesTDDelete: removes the row of one item (AccCode) for a period
-- (Trx_NonDeductableExpensesTD). Callers: clsNonDeductibleExpensesTD.vb gf_SaveRecord (before it
-- inserts the row again) and gf_DeleteRecord, with CompanyID, FiscalYear, FiscalMonth and AccCode.
DELETE FROM Trx_NonDeductableExpensesTD
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND AccCode = CAST(@AccCode AS INTEGER)
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
