-- Finproc_Trx_FinanceLeaseRepayment_DetailsDelete (@TrxID): called by clsFinanceLeaseRepayment.vb
-- gf_SaveRecord (before the rows are written again) and gf_DeleteRecord: deletes the detail rows of
-- the payment.
DELETE FROM Trx_FinanceLeaseRepayment_Details WHERE TrxID = @TrxID;
