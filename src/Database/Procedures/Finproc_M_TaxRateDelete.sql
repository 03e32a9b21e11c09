-- Finproc_M_TaxRateDelete: deletes the tax rates of a company's financial year (M_TaxRate). Caller:
-- clsTaxRate.vb gf_DeleteRecord (CompanyID, FiscalYear).
DELETE FROM M_TaxRate WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear;
