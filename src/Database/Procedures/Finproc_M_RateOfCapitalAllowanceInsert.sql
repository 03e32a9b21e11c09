-- Finproc_M_RateOfCapitalAllowanceInsert: adds a capital allowance rate class of a company's
-- financial year (M_RateOfCapitalAllowance) and returns its ClassID in the output parameter
-- ClassIDRet. Caller: clsCapitalAllowance.vb gf_SaveRecord (CompanyID, ClassID, FiscalYear,
-- Description, InitialAllowanceRate, AnnualAllowanceRate). A blank ClassID gets the company's next
-- number: the class is read back by company and ClassID alone.
INSERT INTO M_RateOfCapitalAllowance (CompanyID, ClassID, FiscalYear, Description, InitialAllowanceRate, AnnualAllowanceRate)
SELECT @CompanyID,
    CASE WHEN IFNULL(@ClassID, '') = ''
         THEN CAST(IFNULL((SELECT MAX(CAST(ClassID AS INTEGER)) FROM M_RateOfCapitalAllowance WHERE CompanyID = @CompanyID), 0) + 1 AS TEXT)
         ELSE @ClassID END,
    @FiscalYear, IFNULL(@Description, ''), IFNULL(@InitialAllowanceRate, 0), IFNULL(@AnnualAllowanceRate, 0);

SELECT ClassID AS ClassIDRet FROM M_RateOfCapitalAllowance WHERE rowid = last_insert_rowid();
