-- Finproc_Trx_FinanceLeaseRepayment_MainUpdate (@TrxID, @CompanyID, @SubCategoryID,
-- @ItemDescription, @TypeOfPayment): rewrites the payment @TrxID. Caller:
-- clsFinanceLeaseRepayment.vb gf_SaveRecord.
UPDATE Trx_FinanceLeaseRepayment_Main
SET SubCategoryID = @SubCategoryID,
    ItemDescription = IFNULL(@ItemDescription, ''),
    TypeOfPayment = @TypeOfPayment
WHERE CompanyID = @CompanyID AND TrxID = @TrxID;
