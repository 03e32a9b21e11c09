-- Finproc_Trx_EquityComponents_MainInsert: adds an equity component item of a period
-- (Trx_EquityComponents_Main): its income component type (GroupType, M_SystemParameter INCOMECOM),
-- the previous and current year tax rates (percentages) and the income component of the period
-- (LessIncomeComponent). Caller: clsEquityComponent.vb gf_SaveRecord, when the item has no row for
-- the period, with CompanyID, FiscalYear, FiscalMonth, ItemDescription and the figures as numbers.
INSERT INTO Trx_EquityComponents_Main (ItemDescription, CompanyID, FiscalYear, FiscalMonth, GroupType,
    PreviousYearTaxRate, CurrentYearTaxRate, LessIncomeComponent)
VALUES (@ItemDescription, @CompanyID, @FiscalYear, @FiscalMonth, @GroupType,
    IFNULL(@PreviousYearTaxRate, 0), IFNULL(@CurrentYearTaxRate, 0), IFNULL(@LessIncomeComponent, 0));
