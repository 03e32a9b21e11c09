-- Finproc_Trx_EquityComponents_DetailsDelete: removes the rows (HA and CF) of an equity component
-- item of a period (Trx_EquityComponents_Details). Callers: clsEquityComponent.vb gf_SaveRecord
-- (before writing them again) and gf_DeleteRecord, with CompanyID, FiscalYear, FiscalMonth and
-- ItemDescription.
DELETE FROM Trx_EquityComponents_Details
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND ItemDescription = @ItemDescription
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
