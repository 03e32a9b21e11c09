-- Finproc_Trx_DefferedTaxAssetsUpdate: replaces the amounts of a period
-- (Trx_DefferedTaxAssets). Caller: clsDefferedTaxAssets.vb gf_SaveRecord, when the period has a
-- row, with the parameters of Finproc_Trx_DefferedTaxAssetsInsert.
UPDATE Trx_DefferedTaxAssets SET
    HistoricalAdjustment = CAST(IFNULL(NULLIF(@HistoricalAdjustment, ''), 0) AS REAL),
    CurrentAmount = CAST(IFNULL(NULLIF(@CurrentAmount, ''), 0) AS REAL)
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
