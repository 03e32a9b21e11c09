-- Finproc_Rpt_BalancingAllowanceCharges (@sYear, @sPeriod, @sCompanyID, @sFromSubCat, @sToSubCat,
-- @bReturnResult): called by clsBalancingAllowanceCharges.gf_LoadReport(Rpt_BalancingAllowanceCharges)
-- for the report "Balancing Allowances / Charges" (Rpt_BalancingAllowanceCharges.rdlc). The caller
-- asks for sub categories '1' to 'zzz...' (every one) for All and Range, and for one sub category
-- for Specific; for Range it then drops the rows outside the chosen sub categories by SubCategoryID.
-- One row for each disposal (Trx_BalanceAllowanceCharges_Main) and expenditure type (DataType
-- QUALIFYING or NONQUALIFYING of Trx_BalanceAllowanceCharges_Details) entered in @sYear up to
-- period @sPeriod, in sub category description, disposal and type order, with the figures the
-- Balancing Allowance/Charges screen shows: disposal proceeds, cost, accumulated depreciation, net
-- carrying amount (cost - accumulated depreciation), gain/(loss) on disposal (proceeds - net
-- carrying amount), tax written down value, notional allowance, capital allowance given (cost -
-- tax written down value - notional allowance) and the balancing charge, a negative amount being a
-- balancing allowance: with clawback the whole capital allowance given, else proceeds - tax written
-- down value, which on the qualifying side is no more than the capital allowance given.
SELECT D.SubCategoryID, S.Description AS SubCategory, M.TrxID, M.Description, M.DateOfAcquisition,
       D.FiscalYear, D.FiscalMonth, D.DataType, M.Clawback,
       CAST(IFNULL(D.DisposalProceed, 0) AS REAL) AS DisposalProceed,
       CAST(IFNULL(D.Cost, 0) AS REAL) AS Cost,
       CAST(IFNULL(D.AccumulatedDepreciation, 0) AS REAL) AS AccumulatedDepreciation,
       CAST(IFNULL(D.Cost, 0) - IFNULL(D.AccumulatedDepreciation, 0) AS REAL) AS NetCarryingAmount,
       CAST(IFNULL(D.DisposalProceed, 0) - (IFNULL(D.Cost, 0) - IFNULL(D.AccumulatedDepreciation, 0)) AS REAL) AS GainLoss,
       CAST(IFNULL(D.TWDV, 0) AS REAL) AS TWDV,
       CAST(IFNULL(D.NotionAllowance, 0) AS REAL) AS NotionAllowance,
       CAST(IFNULL(D.Cost, 0) - IFNULL(D.TWDV, 0) - IFNULL(D.NotionAllowance, 0) AS REAL) AS CapitalAllowance,
       CAST(CASE WHEN M.Clawback = 1 THEN IFNULL(D.Cost, 0) - IFNULL(D.TWDV, 0) - IFNULL(D.NotionAllowance, 0)
                 WHEN D.DataType = 'QUALIFYING' THEN MIN(IFNULL(D.DisposalProceed, 0) - IFNULL(D.TWDV, 0),
                                                        IFNULL(D.Cost, 0) - IFNULL(D.TWDV, 0) - IFNULL(D.NotionAllowance, 0))
                 ELSE IFNULL(D.DisposalProceed, 0) - IFNULL(D.TWDV, 0) END AS REAL) AS BalancingCharge
FROM Trx_BalanceAllowanceCharges_Details D
INNER JOIN Trx_BalanceAllowanceCharges_Main M ON M.TrxID = D.TrxID AND M.CompanyID = D.CompanyID
LEFT JOIN M_SubCategory S ON S.SubCategoryID = D.SubCategoryID AND S.CompanyID = D.CompanyID
WHERE D.CompanyID = @sCompanyID AND D.FiscalYear = @sYear
  AND CAST(D.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)
  AND D.SubCategoryID BETWEEN IFNULL(@sFromSubCat, D.SubCategoryID) AND IFNULL(@sToSubCat, D.SubCategoryID)
ORDER BY S.Description, M.TrxID, D.DataType DESC;
