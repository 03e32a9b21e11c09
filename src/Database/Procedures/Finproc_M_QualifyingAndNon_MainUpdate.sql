-- Finproc_M_QualifyingAndNon_MainUpdate (@CompanyID, @FiscalYear, @FiscalMonth, @SubCategoryID,
-- @DataType, @CodeType, @HistoricalAdjustment, @Addition, @Disposal, @FinanceType): rewrites the
-- amounts and financing type of one row of a sub category's expenditure for a period. Callers:
-- clsQualifyingAndNon.vb gf_SaveRecord and clsBalancingAllowanceCharges.vb InsertQualifyingAndNon,
-- once for each DataType and CodeType.
UPDATE M_QualifyingAndNon_Main
SET HistoricalAdjustment = IFNULL(@HistoricalAdjustment, 0),
    Addition = IFNULL(@Addition, 0),
    Disposal = IFNULL(@Disposal, 0),
    FinanceType = IFNULL(@FinanceType, '')
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER)
  AND SubCategoryID = @SubCategoryID AND DataType = @DataType AND CodeType = @CodeType;
