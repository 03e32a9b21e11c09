-- Finproc_Trx_UnderOverProvisionDelete: removes the row @TrxID of a period
-- (Trx_UnderOverProvision). Callers: gf_DeleteRecord of clsPaymentRecoveryTax.vb and
-- clsUnderOverProvisionTaxation.vb, with TrxID, CompanyID, FiscalYear and FiscalMonth.
DELETE FROM Trx_UnderOverProvision
WHERE TrxID = @TrxID AND CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
