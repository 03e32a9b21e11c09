-- Finproc_Trx_EquityComponents_Select (@CompanyID, @FiscalYear, @FiscalMonth, @ItemDescription;
-- OUTPUT @bfCarryAmount, @bfTaxBase, @bfTaxRate, @bfIncomeComponent): called by
-- clsEquityComponent.vb gf_RetrieveRecord when the Equity Components screen opens an item for a
-- period. What the item brings forward into period @FiscalMonth of @FiscalYear:
--   bfCarryAmount, bfTaxBase, bfTaxRate = its balance carried forward (the CF row) of the latest
--     period before, in the year or (for the first period, or when the year has none) in the
--     years before, 0 when there is none; the screen works out the temporary difference
--     (carrying amount - tax base) and its deferred tax from them;
--   bfIncomeComponent = the income components of the item in the periods of the year before.
WITH Bf AS (
    SELECT D.CarryAmount, D.TaxBase, D.TaxRate FROM Trx_EquityComponents_Details D
    WHERE D.CompanyID = @CompanyID AND D.ItemDescription = @ItemDescription AND D.CodeType = 'CF'
      AND (CAST(D.FiscalYear AS INTEGER) < CAST(@FiscalYear AS INTEGER)
           OR (D.FiscalYear = @FiscalYear AND CAST(D.FiscalMonth AS INTEGER) < CAST(@FiscalMonth AS INTEGER)))
    ORDER BY CAST(D.FiscalYear AS INTEGER) DESC, CAST(D.FiscalMonth AS INTEGER) DESC LIMIT 1
)
SELECT CAST(IFNULL((SELECT CarryAmount FROM Bf), 0) AS REAL) AS bfCarryAmount,
       CAST(IFNULL((SELECT TaxBase FROM Bf), 0) AS REAL) AS bfTaxBase,
       CAST(IFNULL((SELECT TaxRate FROM Bf), 0) AS REAL) AS bfTaxRate,
       CAST(IFNULL((SELECT SUM(IFNULL(M.LessIncomeComponent, 0)) FROM Trx_EquityComponents_Main M
                    WHERE M.CompanyID = @CompanyID AND M.ItemDescription = @ItemDescription AND M.FiscalYear = @FiscalYear
                      AND CAST(M.FiscalMonth AS INTEGER) < CAST(@FiscalMonth AS INTEGER)), 0) AS REAL) AS bfIncomeComponent;
