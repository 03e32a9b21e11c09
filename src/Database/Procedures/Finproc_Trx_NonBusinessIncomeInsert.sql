-- Finproc_Trx_NonBusinessIncomeInsert: adds the figures of one item of non-business income
-- (Schedule E) for a period (Trx_NonBusinessIncome). Caller: clsNonBusinessIncome.vb gf_SaveRecord,
-- with CompanyID, FiscalYear, FiscalMonth, AccCode, HistoricalAdjustment, IncomeCurrentYear,
-- ClosingBalance and TaxAtSource (texts of numbers), after deleting the row the item had in the
-- period.
INSERT INTO Trx_NonBusinessIncome (CompanyID, FiscalYear, FiscalMonth, AccCode, HistoricalAdjustment,
    IncomeCurrentYear, ClosingBalance, TaxAtSource)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, CAST(@AccCode AS INTEGER),
    CAST(IFNULL(NULLIF(@HistoricalAdjustment, ''), 0) AS REAL), CAST(IFNULL(NULLIF(@IncomeCurrentYear, ''), 0) AS REAL),
    CAST(IFNULL(NULLIF(@ClosingBalance, ''), 0) AS REAL), CAST(IFNULL(NULLIF(@TaxAtSource, ''), 0) AS REAL));
