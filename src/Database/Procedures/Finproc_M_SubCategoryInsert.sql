-- Finproc_M_SubCategoryInsert (@SubCategoryID, @CompanyID, @TypeOfFinancingCode, @Description,
-- @CategoryID, @DepreciationRatePercentage, @DepreciationRateDenominator, @DepreciationRateNumerator,
-- @ThresholdAmount, @UseThreshold, @RestrictCarryForward; OUTPUT @SubCategoryIDRet): adds a sub
-- category of a main category (M_SubCategory) and returns its SubCategoryID. Callers:
-- clsSubCategory.vb gf_SaveRecord, clsImportQualifyingAndNon.vb and clsImportCapitalAllowanceDetail.vb
-- pf_InsertSubCategoryRecord, all with SubCategoryID ''. A blank SubCategoryID gets the next
-- number (numeric text, numbered across all companies); rates and threshold left out are 0,
-- flags left out are off.
INSERT INTO M_SubCategory (SubCategoryID, CompanyID, CategoryID, Description, TypeOfFinancingCode,
    DepreciationRatePercentage, DepreciationRateDenominator, DepreciationRateNumerator,
    ThresholdAmount, UseThreshold, RestrictCarryForward)
SELECT CASE WHEN IFNULL(@SubCategoryID, '') = ''
            THEN CAST(IFNULL((SELECT MAX(CAST(SubCategoryID AS INTEGER)) FROM M_SubCategory), 0) + 1 AS TEXT)
            ELSE @SubCategoryID END,
       @CompanyID, @CategoryID, IFNULL(@Description, ''), IFNULL(@TypeOfFinancingCode, ''),
       IFNULL(@DepreciationRatePercentage, 0), IFNULL(@DepreciationRateDenominator, 0),
       IFNULL(@DepreciationRateNumerator, 0), IFNULL(@ThresholdAmount, 0),
       IFNULL(@UseThreshold, 0), IFNULL(@RestrictCarryForward, 0);

SELECT SubCategoryID AS SubCategoryIDRet FROM M_SubCategory WHERE rowid = last_insert_rowid();
