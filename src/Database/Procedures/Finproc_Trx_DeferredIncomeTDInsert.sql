-- Finproc_Trx_DeferredIncomeTDInsert: adds the balances of one item of deferred income, temporary
-- difference (Schedule B-3) for a period (Trx_DeferredIncomeTD): its historical adjustment and
-- closing balance (the movement of the period is worked out from them by the screen and the
-- computations). Caller: clsDeferredIncome.vb gf_SaveRecord, with CompanyID, FiscalYear,
-- FiscalMonth, AccCode, HistoricalAdjustment and ClosingBalance (texts of numbers), after deleting
-- the row the item had in the period.
INSERT INTO Trx_DeferredIncomeTD (CompanyID, FiscalYear, FiscalMonth, AccCode, HistoricalAdjustment, ClosingBalance)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, CAST(@AccCode AS INTEGER),
    CAST(IFNULL(NULLIF(@HistoricalAdjustment, ''), 0) AS REAL), CAST(IFNULL(NULLIF(@ClosingBalance, ''), 0) AS REAL));
