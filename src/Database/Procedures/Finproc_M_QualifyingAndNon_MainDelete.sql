-- Finproc_M_QualifyingAndNon_MainDelete (@CompanyID, @FiscalYear, @FiscalMonth, @SubCategoryID):
-- removes the expenditure rows of a sub category for a period. Caller: clsQualifyingAndNon.vb
-- gf_DeleteRecord.
DELETE FROM M_QualifyingAndNon_Main
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER) AND SubCategoryID = @SubCategoryID;
