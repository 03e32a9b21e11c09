-- Finproc_Rpt_QualifyingSummary (@sYear, @sPeriod, @sCompanyID, @sFromSubCat, @sToSubCat,
-- @bReturnResult): called by clsQualifyingAndNon.gf_LoadReport(Rpt_QualifyingAndNon) for the report
-- "Qualifying and Non-Qualifying Expenditures Summary" (Rpt_QuanlifyingSummary.rdlc). The caller
-- asks for sub categories '1' to 'zzz...' (every one) for All and Range, and for one sub category
-- for Specific; for Range it then drops the rows outside the chosen sub categories by SubCategoryID.
-- One row for each sub category, expenditure type (DataType QUALIFYING or NONQUALIFYING) and code
-- type (CodeType AP or CSR) that has expenditure (M_QualifyingAndNon_Main) or transfers
-- (M_QualifyingAndNon_Details) in @sYear up to period @sPeriod or in the closing rows (FiscalMonth
-- 99) of the previous year, in sub category description, type and code type order: the balance
-- brought forward (historical adjustment + additions - disposals of the previous year's closing
-- rows, with the transfers in less the transfers out those rows hold), the historical adjustment,
-- additions and disposals of the year to the period, the transfers in less out (a transfer goes
-- from FromSubCategoryID as FromType to ToSubCategoryID as ToType) and the balance carried forward
-- (brought forward + historical adjustment + additions - disposals + transfers), as the Qualifying
-- and Non-Qualifying Expenditures screen totals a sub category.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Line AS (
    SELECT Q.SubCategoryID, Q.DataType, Q.CodeType, CASE WHEN Q.FiscalYear = @sYear THEN 1 ELSE 0 END AS Current_,
           IFNULL(Q.HistoricalAdjustment, 0) AS HistoricalAdjustment, IFNULL(Q.Addition, 0) AS Addition,
           IFNULL(Q.Disposal, 0) AS Disposal, 0 AS Transfer
    FROM M_QualifyingAndNon_Main Q, Co
    WHERE Q.CompanyID = @sCompanyID
      AND ((Q.FiscalYear = @sYear AND CAST(Q.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER))
           OR (Q.FiscalYear = Co.PrevYear AND CAST(Q.FiscalMonth AS INTEGER) = 99))
    UNION ALL
    SELECT T.ToSubCategoryID, T.ToType, T.CodeType, CASE WHEN T.FiscalYear = @sYear THEN 1 ELSE 0 END, 0, 0, 0, IFNULL(T.Amount, 0)
    FROM M_QualifyingAndNon_Details T, Co
    WHERE T.CompanyID = @sCompanyID
      AND ((T.FiscalYear = @sYear AND CAST(T.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER))
           OR (T.FiscalYear = Co.PrevYear AND CAST(T.FiscalMonth AS INTEGER) = 99))
    UNION ALL
    SELECT T.FromSubCategoryID, T.FromType, T.CodeType, CASE WHEN T.FiscalYear = @sYear THEN 1 ELSE 0 END, 0, 0, 0, -IFNULL(T.Amount, 0)
    FROM M_QualifyingAndNon_Details T, Co
    WHERE T.CompanyID = @sCompanyID
      AND ((T.FiscalYear = @sYear AND CAST(T.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER))
           OR (T.FiscalYear = Co.PrevYear AND CAST(T.FiscalMonth AS INTEGER) = 99))
),
Summary AS (
    SELECT L.SubCategoryID, L.DataType, L.CodeType,
           SUM(CASE WHEN L.Current_ = 0 THEN L.HistoricalAdjustment + L.Addition - L.Disposal + L.Transfer ELSE 0 END) AS BalanceBF,
           SUM(CASE WHEN L.Current_ = 1 THEN L.HistoricalAdjustment ELSE 0 END) AS HistoricalAdjustment,
           SUM(CASE WHEN L.Current_ = 1 THEN L.Addition ELSE 0 END) AS Addition,
           SUM(CASE WHEN L.Current_ = 1 THEN L.Disposal ELSE 0 END) AS Disposal,
           SUM(CASE WHEN L.Current_ = 1 THEN L.Transfer ELSE 0 END) AS Transfer
    FROM Line L
    WHERE L.SubCategoryID BETWEEN IFNULL(@sFromSubCat, L.SubCategoryID) AND IFNULL(@sToSubCat, L.SubCategoryID)
    GROUP BY L.SubCategoryID, L.DataType, L.CodeType
)
SELECT S.SubCategoryID, C.Description AS SubCategory, C.CategoryID, M.Description AS MainCategory, S.DataType, S.CodeType,
       CAST(S.BalanceBF AS REAL) AS BalanceBF, CAST(S.HistoricalAdjustment AS REAL) AS HistoricalAdjustment,
       CAST(S.Addition AS REAL) AS Addition, CAST(S.Disposal AS REAL) AS Disposal, CAST(S.Transfer AS REAL) AS Transfer,
       CAST(S.BalanceBF + S.HistoricalAdjustment + S.Addition - S.Disposal + S.Transfer AS REAL) AS BalanceCF
FROM Summary S
LEFT JOIN M_SubCategory C ON C.SubCategoryID = S.SubCategoryID AND C.CompanyID = @sCompanyID
LEFT JOIN M_MainCategory M ON M.CategoryID = C.CategoryID AND M.CompanyID = @sCompanyID
ORDER BY C.Description, S.DataType DESC, S.CodeType;
