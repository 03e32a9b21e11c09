-- Finproc_Trx_FinanceLeaseRepayment_MainInsert (@TrxID, @CompanyID, @SubCategoryID,
-- @ItemDescription, @TypeOfPayment; OUTPUT @TrxIDRtn): adds a payment on a finance lease item
-- (Trx_FinanceLeaseRepayment_Main; TypeOfPayment LEASERENTAL, an instalment, or DISPOSAL, a
-- settlement) and returns its TrxID. Caller: clsFinanceLeaseRepayment.vb gf_SaveRecord with TrxID
-- ''. A blank TrxID gets the next number (numeric text, numbered across all companies).
INSERT INTO Trx_FinanceLeaseRepayment_Main (TrxID, CompanyID, SubCategoryID, ItemDescription, TypeOfPayment)
SELECT CASE WHEN IFNULL(@TrxID, '') = ''
            THEN CAST(IFNULL((SELECT MAX(CAST(TrxID AS INTEGER)) FROM Trx_FinanceLeaseRepayment_Main), 0) + 1 AS TEXT)
            ELSE @TrxID END,
       @CompanyID, @SubCategoryID, IFNULL(@ItemDescription, ''), @TypeOfPayment;

SELECT TrxID AS TrxIDRtn FROM Trx_FinanceLeaseRepayment_Main WHERE rowid = last_insert_rowid();
