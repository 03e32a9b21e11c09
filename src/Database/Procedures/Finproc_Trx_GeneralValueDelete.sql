-- Finproc_Trx_GeneralValueDelete: removes the amount of one Code for a period (Trx_GeneralValue).
-- Callers: gf_DeleteRecord of clsProfitLossBeforeTax.vb, clsBusinessLosses.vb (twice: losses and
-- forfeited), clsCurrentTaxLiabilities.vb, clsTaxLiabilities.vb and clsUnderOverProvision.vb, with
-- CompanyID, FiscalYear, FiscalMonth and Code.
DELETE FROM Trx_GeneralValue
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND Code = @Code
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
