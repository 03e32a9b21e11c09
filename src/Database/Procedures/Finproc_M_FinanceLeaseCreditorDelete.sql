-- Finproc_M_FinanceLeaseCreditorDelete (@CompanyID, @FiscalYear, @FiscalMonth, @SubCategoryID,
-- @ItemDescription; OUTPUT @bReturnResult): removes the rows of a finance lease item for a period.
-- Caller: clsFinanceLeaseCreditor.vb gf_DeleteRecord, which shows FinanceLeaseDeteleFailed when
-- bReturnResult is True. The delete is refused (True, nothing deleted) while repayments or
-- settlements of the item are recorded for that period (Trx_FinanceLeaseRepayment_Details): those
-- rows carry them. True and False are returned as text, which the caller compares with True.
SELECT CASE WHEN EXISTS (SELECT 1 FROM Trx_FinanceLeaseRepayment_Details R
                         WHERE R.CompanyID = @CompanyID AND R.FiscalYear = @FiscalYear
                           AND CAST(R.FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER)
                           AND R.SubCategoryID = @SubCategoryID AND R.ItemDescription = @ItemDescription)
            THEN 'True' ELSE 'False' END AS bReturnResult;

DELETE FROM M_FinanceLeaseCreditor
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER)
  AND SubCategoryID = @SubCategoryID AND ItemDescription = @ItemDescription
  AND NOT EXISTS (SELECT 1 FROM Trx_FinanceLeaseRepayment_Details R
                  WHERE R.CompanyID = @CompanyID AND R.FiscalYear = @FiscalYear
                    AND CAST(R.FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER)
                    AND R.SubCategoryID = @SubCategoryID AND R.ItemDescription = @ItemDescription);
