-- Finproc_Trx_NonDeductableExpensesTDInsert: adds the balances of one item of non-deductible
-- expenses, temporary difference (Schedule B-2) for a period (Trx_NonDeductableExpensesTD): its
-- historical adjustment and closing balance (the movement of the period is worked out from them by
-- the screen and the computations). Caller: clsNonDeductibleExpensesTD.vb gf_SaveRecord, with
-- CompanyID, FiscalYear, FiscalMonth, AccCode, HistoricalAdjustment and ClosingBalance (texts of
-- numbers), after deleting the row the item had in the period.
INSERT INTO Trx_NonDeductableExpensesTD (CompanyID, FiscalYear, FiscalMonth, AccCode, HistoricalAdjustment, ClosingBalance)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, CAST(@AccCode AS INTEGER),
    CAST(IFNULL(NULLIF(@HistoricalAdjustment, ''), 0) AS REAL), CAST(IFNULL(NULLIF(@ClosingBalance, ''), 0) AS REAL));
