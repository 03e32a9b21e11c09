-- Finproc_Trx_BalanceAllowanceCharges_MainUpdate (@CompanyID, @SubCategoryID, @Clawback,
-- @Description, @DateOfAcquisition, @TrxIDRtn): rewrites the disposal @TrxIDRtn (the caller,
-- clsBalancingAllowanceCharges.vb gf_SaveRecord, sends the TrxID of the transaction it saves in
-- that parameter).
UPDATE Trx_BalanceAllowanceCharges_Main
SET SubCategoryID = @SubCategoryID,
    Description = IFNULL(@Description, ''),
    DateOfAcquisition = @DateOfAcquisition,
    Clawback = IFNULL(@Clawback, 0)
WHERE CompanyID = @CompanyID AND TrxID = @TrxIDRtn;
