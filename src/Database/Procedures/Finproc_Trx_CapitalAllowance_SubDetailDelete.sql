-- Finproc_Trx_CapitalAllowance_SubDetailDelete (@TrxID, @FiscalMonth): called by
-- clsCapitalAllowanceDetails.vb gf_DeleteRecord: deletes both rows of period @FiscalMonth of the
-- capital allowance items of header @TrxID.
DELETE FROM Trx_CapitalAllowance_SubDetail
WHERE TrxID = @TrxID AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
