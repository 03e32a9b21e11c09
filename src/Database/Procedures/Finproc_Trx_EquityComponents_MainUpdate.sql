-- Finproc_Trx_EquityComponents_MainUpdate: replaces the figures of an equity component item of a
-- period (Trx_EquityComponents_Main). Caller: clsEquityComponent.vb gf_SaveRecord, when the item
-- has a row for the period, with the parameters of Finproc_Trx_EquityComponents_MainInsert.
UPDATE Trx_EquityComponents_Main SET
    GroupType = @GroupType, PreviousYearTaxRate = IFNULL(@PreviousYearTaxRate, 0),
    CurrentYearTaxRate = IFNULL(@CurrentYearTaxRate, 0), LessIncomeComponent = IFNULL(@LessIncomeComponent, 0)
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND ItemDescription = @ItemDescription
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
