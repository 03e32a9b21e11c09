-- Finproc_Trx_DefferedTaxAssetsInsert: adds the deferred tax assets not recognised of a period
-- (Trx_DefferedTaxAssets): its historical adjustment and the amount of the period
-- (CurrentAmount). Caller: clsDefferedTaxAssets.vb gf_SaveRecord, when the period has no row, with
-- CompanyID, FiscalYear, FiscalMonth (a number) and the amounts as texts of numbers.
INSERT INTO Trx_DefferedTaxAssets (CompanyID, FiscalYear, FiscalMonth, HistoricalAdjustment, CurrentAmount)
VALUES (@CompanyID, @FiscalYear, CAST(@FiscalMonth AS TEXT),
    CAST(IFNULL(NULLIF(@HistoricalAdjustment, ''), 0) AS REAL), CAST(IFNULL(NULLIF(@CurrentAmount, ''), 0) AS REAL));
