-- Finproc_M_PeriodDelete: deletes every period of a company's financial year (M_Period). Callers:
-- clsPeriod.vb gf_DeleteRecord and gf_SaveRecord (FiscalYear, CompanyID).
DELETE FROM M_Period WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear;
