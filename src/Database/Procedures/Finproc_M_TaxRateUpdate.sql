-- Finproc_M_TaxRateUpdate: saves the tax rates of a company's financial year (M_TaxRate). Caller:
-- clsTaxRate.vb gf_SaveRecord (CompanyID, FiscalYear and the amounts and rates, all as text). A value
-- left out is 0.
UPDATE M_TaxRate SET FromChargeableIncome = CAST(IFNULL(@FromChargeableIncome, 0) AS REAL),
    ToChargeableIncome = CAST(IFNULL(@ToChargeableIncome, 0) AS REAL),
    FromTaxRate = CAST(IFNULL(@FromTaxRate, 0) AS REAL),
    AboveChargeableIncome = CAST(IFNULL(@AboveChargeableIncome, 0) AS REAL),
    AboveTaxRate = CAST(IFNULL(@AboveTaxRate, 0) AS REAL), AverageTaxRate = CAST(IFNULL(@AverageTaxRate, 0) AS REAL),
    RA = CAST(IFNULL(@RA, 0) AS REAL), ITA = CAST(IFNULL(@ITA, 0) AS REAL), IAA = CAST(IFNULL(@IAA, 0) AS REAL)
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear;
