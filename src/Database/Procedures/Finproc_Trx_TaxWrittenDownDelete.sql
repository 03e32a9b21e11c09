-- Finproc_Trx_TaxWrittenDownDelete (@CompanyID, @FiscalYear, @FiscalMonth): called by
-- ClsTaxWrittenDown.vb gf_DeleteRecord: deletes both rows of the period.
DELETE FROM Trx_TaxWrittenDown
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
