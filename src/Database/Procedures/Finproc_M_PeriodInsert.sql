-- Finproc_M_PeriodInsert: adds a period (month) of a financial year (M_Period). Callers:
-- clsPeriod.vb gf_SaveRecord, clsYearEnd.vb SaveFinancialPeriod and the new-company wizard
-- (stubs/FMergeWizard.vb), all with CompanyID, FiscalYear, FiscalMonth, Quater, StartDate, EndDate.
INSERT INTO M_Period (FiscalYear, CompanyID, FiscalMonth, StartDate, EndDate, Quater)
VALUES (@FiscalYear, @CompanyID, @FiscalMonth, @StartDate, @EndDate, @Quater);
