-- Finproc_Trx_UnderOverProvisionUpdate: replaces the amount and remarks of the row @TrxID
-- (Trx_UnderOverProvision), with the parameters of Finproc_Trx_UnderOverProvisionInsert.
-- Callers: gf_SaveRecord of clsPaymentRecoveryTax.vb and clsUnderOverProvisionTaxation.vb, when
-- the period has a row of the type (its TrxID).
UPDATE Trx_UnderOverProvision SET
    FiscalYear = @FiscalYear, FiscalMonth = @FiscalMonth, GroupType = @GroupType,
    Amount = CAST(IFNULL(NULLIF(@Amount, ''), 0) AS REAL), Description = IFNULL(@Description, '')
WHERE TrxID = @TrxID AND CompanyID = @CompanyID;
