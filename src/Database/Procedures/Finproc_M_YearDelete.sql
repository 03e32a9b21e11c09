-- Finproc_M_YearDelete: deletes a company's financial year (M_Year). Caller: clsPeriod.vb
-- gf_DeleteRecord (CompanyID, FiscalYear), after its periods and quarters.
DELETE FROM M_Year WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear;
