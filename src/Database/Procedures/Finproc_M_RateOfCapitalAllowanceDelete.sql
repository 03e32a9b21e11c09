-- Finproc_M_RateOfCapitalAllowanceDelete: deletes a capital allowance rate class
-- (M_RateOfCapitalAllowance). Caller: clsCapitalAllowance.vb gf_DeleteRecord (CompanyID, ClassID,
-- FiscalYear).
DELETE FROM M_RateOfCapitalAllowance WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND ClassID = @ClassID;
