-- Movement_M_QualifyingAndNon (@CompanyID, @SubCategoryID, @FiscalYear, @FiscalMonth): called by
-- clsBalancingAllowanceCharges.vb UpdateQualifyingAndNon after every save and delete of a
-- disposal. Brings the disposals of the sub category's expenditure rows for the period
-- (M_QualifyingAndNon_Main, which the expenditure screen shows but does not let the user enter)
-- in line with the disposals recorded for that period in Trx_BalanceAllowanceCharges_Details: the
-- at-cost rows (CSR) take the cost disposed, the depreciation rows (AP) the accumulated
-- depreciation disposed, each for its DataType.
UPDATE M_QualifyingAndNon_Main
SET Disposal = IFNULL((SELECT SUM(CASE WHEN M_QualifyingAndNon_Main.CodeType = 'CSR' THEN D.Cost ELSE D.AccumulatedDepreciation END)
                       FROM Trx_BalanceAllowanceCharges_Details D
                       WHERE D.CompanyID = @CompanyID AND D.SubCategoryID = @SubCategoryID
                         AND D.FiscalYear = @FiscalYear
                         AND CAST(D.FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER)
                         AND D.DataType = M_QualifyingAndNon_Main.DataType), 0)
WHERE CompanyID = @CompanyID AND SubCategoryID = @SubCategoryID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
