-- Finproc_Trx_FinanceLeaseRepayment_MainDelete (@CompanyID, @TrxID, @SubCategoryID,
-- @ItemDescription): called by clsFinanceLeaseRepayment.vb gf_DeleteRecord after the payment's
-- detail rows: deletes the payment.
DELETE FROM Trx_FinanceLeaseRepayment_Main
WHERE CompanyID = @CompanyID AND TrxID = @TrxID AND SubCategoryID = @SubCategoryID
  AND ItemDescription = @ItemDescription;
