-- Finproc_Trx_ExpendituresUnrealizedGainInsert: adds the balances of one item of deferred
-- expenditures and unrealised gains (Schedule D) for a period (Trx_ExpendituresUnrealizedGain): its
-- historical adjustment and closing balance (the movement of the period is worked out from them by
-- the screen and the computations). Caller: clsExpendituresUnrealisedGain.vb gf_SaveRecord, with
-- CompanyID, FiscalYear, FiscalMonth, AccCode, HistoricalAdjustment and ClosingBalance (texts of
-- numbers), after deleting the row the item had in the period.
INSERT INTO Trx_ExpendituresUnrealizedGain (CompanyID, FiscalYear, FiscalMonth, AccCode, HistoricalAdjustment, ClosingBalance)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, CAST(@AccCode AS INTEGER),
    CAST(IFNULL(NULLIF(@HistoricalAdjustment, ''), 0) AS REAL), CAST(IFNULL(NULLIF(@ClosingBalance, ''), 0) AS REAL));
