-- Finproc_Trx_BalanceAllowanceCharges_DetailsDelete (@TrxID, @CompanyID, @SubCategoryID): called by
-- clsBalancingAllowanceCharges.vb gf_SaveRecord (before the rows are written again) and
-- gf_DeleteRecord: deletes the detail rows of the disposal.
DELETE FROM Trx_BalanceAllowanceCharges_Details
WHERE TrxID = @TrxID AND CompanyID = @CompanyID AND SubCategoryID = @SubCategoryID;
