-- Finproc_Trx_DefferedTaxAssetsDelete: removes the deferred tax assets not recognised of a period
-- (Trx_DefferedTaxAssets). Caller: clsDefferedTaxAssets.vb gf_DeleteRecord, with CompanyID,
-- FiscalYear and FiscalMonth (a number).
DELETE FROM Trx_DefferedTaxAssets
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
