-- Finproc_M_TaxRateInsert: adds the tax rates of a company's financial year (M_TaxRate). Caller:
-- clsTaxRate.vb gf_SaveRecord (CompanyID, FiscalYear and the amounts and rates, all as text). A value
-- left out is 0.
INSERT INTO M_TaxRate (CompanyID, FiscalYear, FromChargeableIncome, ToChargeableIncome, FromTaxRate,
    AboveChargeableIncome, AboveTaxRate, AverageTaxRate, RA, ITA, IAA)
VALUES (@CompanyID, @FiscalYear, CAST(IFNULL(@FromChargeableIncome, 0) AS REAL),
    CAST(IFNULL(@ToChargeableIncome, 0) AS REAL), CAST(IFNULL(@FromTaxRate, 0) AS REAL),
    CAST(IFNULL(@AboveChargeableIncome, 0) AS REAL), CAST(IFNULL(@AboveTaxRate, 0) AS REAL),
    CAST(IFNULL(@AverageTaxRate, 0) AS REAL), CAST(IFNULL(@RA, 0) AS REAL), CAST(IFNULL(@ITA, 0) AS REAL),
    CAST(IFNULL(@IAA, 0) AS REAL));
