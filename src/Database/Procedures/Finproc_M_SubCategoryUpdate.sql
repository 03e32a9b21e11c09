-- Finproc_M_SubCategoryUpdate (@SubCategoryID, @CompanyID, @TypeOfFinancingCode, @Description,
-- @CategoryID, @DepreciationRatePercentage, @DepreciationRateDenominator, @DepreciationRateNumerator,
-- @ThresholdAmount, @UseThreshold, @RestrictCarryForward): rewrites a sub category. Callers:
-- clsSubCategory.vb gf_SaveRecord and clsImportCapitalAllowanceDetail.vb pf_UpdateSubCategoryRecord.
UPDATE M_SubCategory
SET CategoryID = @CategoryID,
    Description = IFNULL(@Description, ''),
    TypeOfFinancingCode = IFNULL(@TypeOfFinancingCode, ''),
    DepreciationRatePercentage = IFNULL(@DepreciationRatePercentage, 0),
    DepreciationRateDenominator = IFNULL(@DepreciationRateDenominator, 0),
    DepreciationRateNumerator = IFNULL(@DepreciationRateNumerator, 0),
    ThresholdAmount = IFNULL(@ThresholdAmount, 0),
    UseThreshold = IFNULL(@UseThreshold, 0),
    RestrictCarryForward = IFNULL(@RestrictCarryForward, 0)
WHERE CompanyID = @CompanyID AND SubCategoryID = @SubCategoryID;
