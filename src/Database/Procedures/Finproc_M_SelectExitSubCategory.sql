-- Finproc_M_SelectExitSubCategory (@CompanyID, @FiscalYear, @SubCategoryID; OUTPUT @SubCatRet,
-- @SubCatRetQANDQ, @SubCatRetQANDQFromSubCat, @SubCatRetQANDQToSubCat, @SubCatRetFinCreditor,
-- @SubCatRetBalCharges, @SubCatRetCADetails, @SubCatRetCAMain, @SubCatRetFinRepayment): counts the
-- rows of the company, in any year, that use the sub category: expenditures, transfers from and to
-- it, finance lease creditors, balancing allowance/charges, capital allowance details and
-- headers, finance lease repayments. SubCatRet is their sum. Callers: clsSubCategory.vb
-- gf_DeleteRecord (a sub category in use is not deleted) and gf_SaveRecord (its financing type is
-- not changed while it is in use); both read SubCatRet only.
SELECT QANDQ + FromSubCat + ToSubCat + FinCreditor + BalCharges + CADetails + CAMain + FinRepayment AS SubCatRet,
       QANDQ AS SubCatRetQANDQ, FromSubCat AS SubCatRetQANDQFromSubCat, ToSubCat AS SubCatRetQANDQToSubCat,
       FinCreditor AS SubCatRetFinCreditor, BalCharges AS SubCatRetBalCharges, CADetails AS SubCatRetCADetails,
       CAMain AS SubCatRetCAMain, FinRepayment AS SubCatRetFinRepayment
FROM (SELECT
    (SELECT COUNT(*) FROM M_QualifyingAndNon_Main WHERE CompanyID = @CompanyID AND SubCategoryID = @SubCategoryID) AS QANDQ,
    (SELECT COUNT(*) FROM M_QualifyingAndNon_Details WHERE CompanyID = @CompanyID AND FromSubCategoryID = @SubCategoryID) AS FromSubCat,
    (SELECT COUNT(*) FROM M_QualifyingAndNon_Details WHERE CompanyID = @CompanyID AND ToSubCategoryID = @SubCategoryID) AS ToSubCat,
    (SELECT COUNT(*) FROM M_FinanceLeaseCreditor WHERE CompanyID = @CompanyID AND SubCategoryID = @SubCategoryID) AS FinCreditor,
    (SELECT COUNT(*) FROM Trx_BalanceAllowanceCharges_Main WHERE CompanyID = @CompanyID AND SubCategoryID = @SubCategoryID) AS BalCharges,
    (SELECT COUNT(*) FROM Trx_CapitalAllowance_Detail WHERE CompanyID = @CompanyID AND SubCategoryID = @SubCategoryID) AS CADetails,
    (SELECT COUNT(*) FROM Trx_CapitalAllowance_Main WHERE CompanyID = @CompanyID AND SubCategoryID = @SubCategoryID) AS CAMain,
    (SELECT COUNT(*) FROM Trx_FinanceLeaseRepayment_Main WHERE CompanyID = @CompanyID AND SubCategoryID = @SubCategoryID) AS FinRepayment);
