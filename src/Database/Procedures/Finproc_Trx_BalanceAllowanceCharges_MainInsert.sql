-- Finproc_Trx_BalanceAllowanceCharges_MainInsert (@CompanyID, @SubCategoryID, @Clawback,
-- @Description, @DateOfAcquisition; OUTPUT @TrxIDRtn): adds a disposal of a sub category's asset
-- (Trx_BalanceAllowanceCharges_Main: item description, date of acquisition, clawback) and returns
-- its TrxID, an integer identity. Caller: clsBalancingAllowanceCharges.vb gf_SaveRecord (a new
-- transaction).
INSERT INTO Trx_BalanceAllowanceCharges_Main (CompanyID, SubCategoryID, Description, DateOfAcquisition, Clawback)
VALUES (@CompanyID, @SubCategoryID, IFNULL(@Description, ''), @DateOfAcquisition, IFNULL(@Clawback, 0));

SELECT last_insert_rowid() AS TrxIDRtn;
