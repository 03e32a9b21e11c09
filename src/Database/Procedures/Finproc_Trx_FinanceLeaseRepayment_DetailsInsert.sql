-- Finproc_Trx_FinanceLeaseRepayment_DetailsInsert (@TrxID, @CompanyID, @FiscalYear, @FiscalMonth,
-- @SubCategoryID, @DataType, @ItemDescription, @Principal, @Interest): adds one row of a payment for
-- its period: DataType QUALIFYING or NONQUALIFYING, the principal and interest paid. Caller:
-- clsFinanceLeaseRepayment.vb gf_SaveRecord, both rows on every save, amounts as text. Amounts left
-- out are 0.
INSERT INTO Trx_FinanceLeaseRepayment_Details (TrxID, CompanyID, FiscalYear, FiscalMonth, SubCategoryID,
    DataType, ItemDescription, Principal, Interest)
VALUES (@TrxID, @CompanyID, @FiscalYear, @FiscalMonth, @SubCategoryID, @DataType, IFNULL(@ItemDescription, ''),
    IFNULL(@Principal, 0), IFNULL(@Interest, 0));
