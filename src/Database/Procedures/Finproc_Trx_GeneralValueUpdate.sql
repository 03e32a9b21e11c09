-- Finproc_Trx_GeneralValueUpdate: replaces the description and amount of one Code for a period
-- (Trx_GeneralValue). Callers: gf_SaveRecord of clsProfitLossBeforeTax.vb, clsBusinessLosses.vb,
-- clsCurrentTaxLiabilities.vb, clsTaxLiabilities.vb and clsUnderOverProvision.vb, when a row of the
-- Code exists for the period (found by CAST(FiscalMonth as int)), with the parameters of
-- Finproc_Trx_GeneralValueInsert.
UPDATE Trx_GeneralValue SET Description = IFNULL(@Description, ''), Amount = CAST(IFNULL(NULLIF(@Amount, ''), 0) AS REAL)
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND Code = @Code
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
