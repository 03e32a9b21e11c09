-- Finproc_M_FinanceLeaseCreditorInsert (@CompanyID, @FiscalYear, @FiscalMonth, @ItemDescription,
-- @SubCategoryID, @DataType, @CodeType, @HistoricalAdjustment, @Addition, @Repayment, @Settlement):
-- adds one row of a finance lease item for a period (M_FinanceLeaseCreditor): DataType QUALIFYING
-- or NONQUALIFYING, CodeType PRINCIPAL or INTERESTSUSPEND. Callers, each writing the four rows of
-- a period: clsFinanceLeaseCreditor.vb gf_SaveRecord and clsFinanceLeaseRepayment.vb
-- InsertFinanceLeaseCreditor (amounts sent as text). Amounts left out are 0.
INSERT INTO M_FinanceLeaseCreditor (CompanyID, FiscalYear, FiscalMonth, ItemDescription, SubCategoryID,
    DataType, CodeType, HistoricalAdjustment, Addition, Repayment, Settlement)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, IFNULL(@ItemDescription, ''), @SubCategoryID, @DataType, @CodeType,
    IFNULL(@HistoricalAdjustment, 0), IFNULL(@Addition, 0), IFNULL(@Repayment, 0), IFNULL(@Settlement, 0));
