-- Finproc_Trx_NonDeductableExpensesPDInsert: adds the amount of a non-deductible expense, permanent
-- difference (Schedule B-1), of one item for a period (Trx_NonDeductableExpensesPD). Caller:
-- clsNonDeductibleExpensesPD.vb gf_SaveRecord, with CompanyID, FiscalYear, FiscalMonth, AccCode,
-- Amount (text of a number) and DeductFromAggregate (the text True or False of the "deduct from
-- aggregate income" box), after deleting the row the item had in the period.
INSERT INTO Trx_NonDeductableExpensesPD (CompanyID, FiscalYear, FiscalMonth, AccCode, Amount, DeductFromAggregate)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, CAST(@AccCode AS INTEGER), CAST(IFNULL(NULLIF(@Amount, ''), 0) AS REAL),
    CASE WHEN UPPER(CAST(IFNULL(@DeductFromAggregate, '') AS TEXT)) IN ('TRUE', '1') THEN 1 ELSE 0 END);
