-- Finproc_Trx_GeneralValueInsert: adds the amount of one Code for a period (Trx_GeneralValue).
-- Callers: gf_SaveRecord of clsProfitLossBeforeTax.vb (PLBEFORETAX), clsBusinessLosses.vb
-- (BUSINESSLOSSESS, BUSSINESSFORFEITED), clsCurrentTaxLiabilities.vb (TAXLIABILITIES),
-- clsTaxLiabilities.vb (DEFERREDLIABILITIES) and clsUnderOverProvision.vb (UNDEROVER), when no row
-- of the Code exists for the period, with CompanyID, FiscalYear, FiscalMonth, Code, Description and
-- Amount (a number or its text). An amount left out is 0.
INSERT INTO Trx_GeneralValue (CompanyID, FiscalYear, FiscalMonth, Code, Description, Amount)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, @Code, IFNULL(@Description, ''),
    CAST(IFNULL(NULLIF(@Amount, ''), 0) AS REAL));
