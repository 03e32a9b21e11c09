-- Finproc_Trx_BalanceAllowanceCharges_MainDelete (@TrxID, @CompanyID, @SubCategoryID): called by
-- clsBalancingAllowanceCharges.vb gf_DeleteRecord after the transaction's detail rows: deletes the
-- disposal.
DELETE FROM Trx_BalanceAllowanceCharges_Main
WHERE TrxID = @TrxID AND CompanyID = @CompanyID AND SubCategoryID = @SubCategoryID;
