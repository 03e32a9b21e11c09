-- Finproc_Trx_UnderOverProvisionInsert (@TrxID, @CompanyID, @FiscalYear, @FiscalMonth,
-- @GroupType, @Amount, @Description): adds the amount of a period (Trx_UnderOverProvision, TrxID
-- an integer identity, so @TrxID, 0 for a new row, is not used) with its remarks. Callers:
-- gf_SaveRecord of clsPaymentRecoveryTax.vb (GroupType PAYMENTRECOVERY, payment/(recovery) of tax,
-- Schedule Q-1) and clsUnderOverProvisionTaxation.vb (PROVISIONTAXATION, under/(over) provision of
-- the previous year's current tax, Schedule Q-2), when the period has no row of the type.
INSERT INTO Trx_UnderOverProvision (CompanyID, FiscalYear, FiscalMonth, GroupType, Amount, Description)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, @GroupType, CAST(IFNULL(NULLIF(@Amount, ''), 0) AS REAL), IFNULL(@Description, ''));
