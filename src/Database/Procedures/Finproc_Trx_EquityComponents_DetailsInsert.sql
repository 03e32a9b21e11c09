-- Finproc_Trx_EquityComponents_DetailsInsert: adds a row of an equity component item of a period
-- (Trx_EquityComponents_Details): CodeType HA (historical adjustment) or CF (balance carried
-- forward), with its carrying amount, tax base and tax rate. Caller: clsEquityComponent.vb
-- gf_SaveRecord, twice (HA, then CF) after removing the period's rows, with CompanyID,
-- FiscalYear, FiscalMonth, ItemDescription, CodeType and the figures as numbers.
INSERT INTO Trx_EquityComponents_Details (CompanyID, FiscalYear, FiscalMonth, ItemDescription, CodeType, TaxBase, TaxRate, CarryAmount)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, @ItemDescription, @CodeType,
    IFNULL(@TaxBase, 0), IFNULL(@TaxRate, 0), IFNULL(@CarryAmount, 0));
