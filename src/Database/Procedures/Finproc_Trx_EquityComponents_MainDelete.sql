-- Finproc_Trx_EquityComponents_MainDelete: removes an equity component item of a period
-- (Trx_EquityComponents_Main). Caller: clsEquityComponent.vb gf_DeleteRecord (after its details),
-- with CompanyID, FiscalYear, FiscalMonth and ItemDescription.
DELETE FROM Trx_EquityComponents_Main
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND ItemDescription = @ItemDescription
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
