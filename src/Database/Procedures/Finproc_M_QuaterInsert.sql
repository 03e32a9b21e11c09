-- Finproc_M_QuaterInsert: adds a quarter of a financial year (M_Quater). Callers: clsPeriod.vb
-- gf_SaveRecord, clsYearEnd.vb SaveFinancialQuater and the new-company wizard
-- (stubs/FMergeWizard.vb), all with CompanyID, FiscalYear, Quater, StartDate, EndDate.
INSERT INTO M_Quater (CompanyID, FiscalYear, Quater, StartDate, EndDate)
VALUES (@CompanyID, @FiscalYear, @Quater, @StartDate, @EndDate);
