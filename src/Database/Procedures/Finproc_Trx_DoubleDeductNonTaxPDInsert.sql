-- Finproc_Trx_DoubleDeductNonTaxPDInsert: adds the amount of a double deduction item or non-taxable
-- income (Schedule C) of one item for a period (Trx_DoubleDeductNonTaxPD). Caller:
-- clsDoubleDeductNonTax.vb gf_SaveRecord, with CompanyID, FiscalYear, FiscalMonth, AccCode and
-- Amount (text of a number), after deleting the row the item had in the period.
INSERT INTO Trx_DoubleDeductNonTaxPD (CompanyID, FiscalYear, FiscalMonth, AccCode, Amount)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, CAST(@AccCode AS INTEGER), CAST(IFNULL(NULLIF(@Amount, ''), 0) AS REAL));
