-- Finproc_M_ComputationDepreciation_Select (@sYear, @sPeriod, @sCompanyID, @sMaincatId, @sSubCatId,
-- @sShowAllSubCat, @sShowAllMainCat): called by clsComputationDepreciation.RetrieveQualiyingAndNon
-- (clsComputationDepreciation.vb) when the Computation of Depreciation screen opens and whenever
-- its period or category choice changes. It returns one row for each sub category chosen (the
-- sub category @sSubCatId, or every sub category of the main category @sMaincatId when
-- @sShowAllSubCat is 1, or of every main category when @sShowAllMainCat is 1) with the cost
-- figures (CodeType CSR) the depreciation for period @sPeriod is computed from, for the
-- qualifying and the non-qualifying part:
--   Add_  = additions of the period (left out of the base when the company profile gives no
--           full depreciation in the period of acquisition),
--   Dis_  = disposals of the period (added back when it gives full depreciation in the period
--           of disposal),
--   cf_   = cost carried forward at the end of the period: the closing row (FiscalMonth 99) of
--           the previous year, plus historical adjustments, additions and transfers in, less
--           disposals and transfers out, of the year up to and including the period.
-- FinanceType is the type of financing stored with the period (or that of the sub category);
-- gf_SaveRecord reads it and the ids from hidden columns.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Sub AS (
    SELECT S.CategoryID, S.SubCategoryID, M.Description AS CatDesc, S.Description AS SubCatDesc,
           S.TypeOfFinancingCode
    FROM M_SubCategory S
    INNER JOIN M_MainCategory M ON M.CategoryID = S.CategoryID AND M.CompanyID = S.CompanyID
    WHERE S.CompanyID = @sCompanyID
      AND (IFNULL(@sShowAllMainCat, 0) = 1 OR S.CategoryID = @sMaincatId)
      AND (IFNULL(@sShowAllSubCat, 0) = 1 OR IFNULL(@sShowAllMainCat, 0) = 1 OR S.SubCategoryID = @sSubCatId)
),
Mov AS (
    SELECT SubCategoryID, DataType, FiscalYear, CAST(FiscalMonth AS INTEGER) AS Period,
           IFNULL(HistoricalAdjustment, 0) AS HA, IFNULL(Addition, 0) AS Addition,
           IFNULL(Disposal, 0) AS Disposal, 0 AS Transfer
    FROM M_QualifyingAndNon_Main WHERE CompanyID = @sCompanyID AND CodeType = 'CSR'
    UNION ALL
    SELECT FromSubCategoryID, FromType, FiscalYear, CAST(FiscalMonth AS INTEGER), 0, 0, 0, -IFNULL(Amount, 0)
    FROM M_QualifyingAndNon_Details WHERE CompanyID = @sCompanyID AND CodeType = 'CSR'
    UNION ALL
    SELECT ToSubCategoryID, ToType, FiscalYear, CAST(FiscalMonth AS INTEGER), 0, 0, 0, IFNULL(Amount, 0)
    FROM M_QualifyingAndNon_Details WHERE CompanyID = @sCompanyID AND CodeType = 'CSR'
),
Cur AS (
    SELECT Mov.* FROM Mov, Co
    WHERE (Mov.FiscalYear = @sYear AND Mov.Period <> 99 AND Mov.Period <= CAST(@sPeriod AS INTEGER))
       OR (Mov.FiscalYear = Co.PrevYear AND Mov.Period = 99)
)
SELECT Sub.CategoryID, Sub.SubCategoryID, @sPeriod AS FiscalMonth, Sub.CatDesc, Sub.SubCatDesc,
       IFNULL((SELECT Q.FinanceType FROM M_QualifyingAndNon_Main Q
               WHERE Q.CompanyID = @sCompanyID AND Q.SubCategoryID = Sub.SubCategoryID AND Q.FiscalYear = @sYear
                 AND CAST(Q.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER) AND IFNULL(Q.FinanceType, '') <> ''
               LIMIT 1), Sub.TypeOfFinancingCode) AS FinanceType,
       CAST(IFNULL((SELECT SUM(C.Addition) FROM Cur C
                    WHERE C.SubCategoryID = Sub.SubCategoryID AND C.DataType = 'QUALIFYING' AND C.Period = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS Add_Quanlifying,
       CAST(IFNULL((SELECT SUM(C.Disposal) FROM Cur C
                    WHERE C.SubCategoryID = Sub.SubCategoryID AND C.DataType = 'QUALIFYING' AND C.Period = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS Dis_Quanlifying,
       CAST(IFNULL((SELECT SUM(C.HA + C.Addition - C.Disposal + C.Transfer) FROM Cur C
                    WHERE C.SubCategoryID = Sub.SubCategoryID AND C.DataType = 'QUALIFYING'), 0) AS REAL) AS cf_Quanlifying,
       CAST(IFNULL((SELECT SUM(C.Addition) FROM Cur C
                    WHERE C.SubCategoryID = Sub.SubCategoryID AND C.DataType = 'NONQUALIFYING' AND C.Period = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS Add_NonQuanlifying,
       CAST(IFNULL((SELECT SUM(C.Disposal) FROM Cur C
                    WHERE C.SubCategoryID = Sub.SubCategoryID AND C.DataType = 'NONQUALIFYING' AND C.Period = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS Dis_NonQuanlifying,
       CAST(IFNULL((SELECT SUM(C.HA + C.Addition - C.Disposal + C.Transfer) FROM Cur C
                    WHERE C.SubCategoryID = Sub.SubCategoryID AND C.DataType = 'NONQUALIFYING'), 0) AS REAL) AS cf_NonQuanlifying
FROM Sub
ORDER BY Sub.CatDesc, Sub.SubCatDesc;
