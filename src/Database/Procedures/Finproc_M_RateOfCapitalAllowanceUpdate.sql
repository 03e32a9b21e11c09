-- Finproc_M_RateOfCapitalAllowanceUpdate: saves a capital allowance rate class
-- (M_RateOfCapitalAllowance) of @CompanyID, @FiscalYear and @ClassID. Caller: clsCapitalAllowance.vb
-- gf_SaveRecord (CompanyID, ClassID, FiscalYear, Description, InitialAllowanceRate, AnnualAllowanceRate).
UPDATE M_RateOfCapitalAllowance SET Description = IFNULL(@Description, ''),
    InitialAllowanceRate = IFNULL(@InitialAllowanceRate, 0), AnnualAllowanceRate = IFNULL(@AnnualAllowanceRate, 0)
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND ClassID = @ClassID;
