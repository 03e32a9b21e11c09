-- Finproc_M_FinanceLeaseCreditorUpdate (@CompanyID, @FiscalYear, @FiscalMonth, @ItemDescription,
-- @SubCategoryID, @DataType, @CodeType, @HistoricalAdjustment, @Addition, @Repayment, @Settlement):
-- rewrites the amounts of one row of a finance lease item for a period. Callers:
-- clsFinanceLeaseCreditor.vb gf_SaveRecord and clsFinanceLeaseRepayment.vb InsertFinanceLeaseCreditor,
-- once for each DataType and CodeType.
UPDATE M_FinanceLeaseCreditor
SET HistoricalAdjustment = IFNULL(@HistoricalAdjustment, 0),
    Addition = IFNULL(@Addition, 0),
    Repayment = IFNULL(@Repayment, 0),
    Settlement = IFNULL(@Settlement, 0)
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER)
  AND ItemDescription = @ItemDescription AND SubCategoryID = @SubCategoryID
  AND DataType = @DataType AND CodeType = @CodeType;
