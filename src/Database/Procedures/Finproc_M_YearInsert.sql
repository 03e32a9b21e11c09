-- Finproc_M_YearInsert: adds a financial year of a company (M_Year). Callers: clsPeriod.vb
-- gf_SaveRecord, clsYearEnd.vb SaveFinancialYear and the new-company wizard
-- (stubs/FMergeWizard.vb), all with CompanyID, FiscalYear, StartDate, EndDate.
INSERT INTO M_Year (FiscalYear, CompanyID, StartDate, EndDate)
VALUES (@FiscalYear, @CompanyID, @StartDate, @EndDate);
