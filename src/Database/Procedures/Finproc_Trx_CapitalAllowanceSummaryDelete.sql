-- Finproc_Trx_CapitalAllowanceSummaryDelete (@CompanyID, @FiscalYear, @FiscalMonth): called by
-- clsCapitalAllowanceSum.vb gf_DeleteRecord: deletes the utilisation of capital allowance entered
-- for the period.
DELETE FROM Trx_CapitalAllowanceSummary
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
