-- Finproc_Trx_ReinvestmentAllowanceDelete: removes the figures of the reinvestment allowance
-- (Schedule J-2) for a period (Trx_ReinvestmentAllowance). Caller: clsReinvestmentAllowance.vb
-- gf_DeleteRecord, with CompanyID, FiscalYear and FiscalMonth (a number).
DELETE FROM Trx_ReinvestmentAllowance
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
