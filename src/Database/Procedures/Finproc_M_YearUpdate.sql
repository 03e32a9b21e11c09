-- Finproc_M_YearUpdate: saves the start and end date of a company's financial year (M_Year).
-- Caller: clsPeriod.vb gf_SaveRecord (CompanyID, FiscalYear, StartDate, EndDate).
UPDATE M_Year SET StartDate = @StartDate, EndDate = @EndDate
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear;
