-- Finproc_M_QualifyingAndNon_MainInsert (@CompanyID, @FiscalYear, @FiscalMonth, @SubCategoryID,
-- @DataType, @CodeType, @HistoricalAdjustment, @Addition, @Disposal, @FinanceType): adds one row of
-- a sub category's expenditure for a period (M_QualifyingAndNon_Main): DataType QUALIFYING or
-- NONQUALIFYING, CodeType CSR (at cost) or AP (accumulated depreciation). Callers, each writing the
-- four rows of a period: clsQualifyingAndNon.vb gf_SaveRecord, clsComputationDepreciation.vb
-- gf_SaveRecord, clsBalancingAllowanceCharges.vb InsertQualifyingAndNon and
-- clsImportQualifyingAndNon.vb pf_InsertQualiAndNonRecord. Amounts left out are 0.
INSERT INTO M_QualifyingAndNon_Main (CompanyID, FiscalYear, FiscalMonth, SubCategoryID, DataType, CodeType,
    HistoricalAdjustment, Addition, Disposal, FinanceType)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, @SubCategoryID, @DataType, @CodeType,
    IFNULL(@HistoricalAdjustment, 0), IFNULL(@Addition, 0), IFNULL(@Disposal, 0), IFNULL(@FinanceType, ''));
