-- Finproc_M_QuaterDelete: deletes every quarter of a company's financial year (M_Quater). Callers:
-- clsPeriod.vb gf_DeleteRecord and gf_SaveRecord (FiscalYear, CompanyID).
DELETE FROM M_Quater WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear;
