-- Finproc_Trx_NonBusinessIncomeDelete: removes the row of one item (AccCode) for a period
-- (Trx_NonBusinessIncome). Callers: clsNonBusinessIncome.vb gf_SaveRecord (before it inserts the
-- row again) and gf_DeleteRecord, with CompanyID, FiscalYear, FiscalMonth and AccCode.
DELETE FROM Trx_NonBusinessIncome
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND AccCode = CAST(@AccCode AS INTEGER)
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
