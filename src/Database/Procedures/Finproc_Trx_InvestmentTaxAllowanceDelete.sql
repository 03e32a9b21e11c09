-- Finproc_Trx_InvestmentTaxAllowanceDelete: removes the figures of the investment tax allowance
-- (Schedule J-2-1) for a period (Trx_InvestmentTaxAllowance). Caller: clsInvestmentTaxAllowance.vb
-- gf_DeleteRecord, with CompanyID, FiscalYear and FiscalMonth (a number).
DELETE FROM Trx_InvestmentTaxAllowance
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
