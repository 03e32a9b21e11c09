-- Movement_Trx_FinanceLeaseRepayment (@CompanyID, @SubCategoryID, @FiscalYear, @FiscalMonth,
-- @ItemDescription, @TypeOfPayment): called by clsFinanceLeaseRepayment.vb UpdateFinanceLeaseCreditor
-- after every save and delete of a payment. Brings the repayments and settlements of the finance
-- lease item's creditor rows for the period (M_FinanceLeaseCreditor, whose repayment and settlement
-- boxes the creditor screen shows but does not let the user enter) in line with the payments
-- recorded for that period (Trx_FinanceLeaseRepayment_*): instalments (LEASERENTAL) are the
-- repayment, settlements on disposal (DISPOSAL) the settlement; the principal paid goes to the
-- PRINCIPAL row, the interest paid to the INTERESTSUSPEND row, each for its DataType. Both payment
-- types are summed again, so @TypeOfPayment only names the one just saved.
UPDATE M_FinanceLeaseCreditor
SET Repayment = IFNULL((SELECT SUM(CASE WHEN M_FinanceLeaseCreditor.CodeType = 'PRINCIPAL' THEN D.Principal ELSE D.Interest END)
                        FROM Trx_FinanceLeaseRepayment_Details D
                        INNER JOIN Trx_FinanceLeaseRepayment_Main M ON M.TrxID = D.TrxID AND M.CompanyID = D.CompanyID
                        WHERE D.CompanyID = @CompanyID AND D.SubCategoryID = @SubCategoryID AND M.ItemDescription = @ItemDescription
                          AND D.FiscalYear = @FiscalYear AND CAST(D.FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER)
                          AND D.DataType = M_FinanceLeaseCreditor.DataType AND M.TypeOfPayment = 'LEASERENTAL'), 0),
    Settlement = IFNULL((SELECT SUM(CASE WHEN M_FinanceLeaseCreditor.CodeType = 'PRINCIPAL' THEN D.Principal ELSE D.Interest END)
                         FROM Trx_FinanceLeaseRepayment_Details D
                         INNER JOIN Trx_FinanceLeaseRepayment_Main M ON M.TrxID = D.TrxID AND M.CompanyID = D.CompanyID
                         WHERE D.CompanyID = @CompanyID AND D.SubCategoryID = @SubCategoryID AND M.ItemDescription = @ItemDescription
                           AND D.FiscalYear = @FiscalYear AND CAST(D.FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER)
                           AND D.DataType = M_FinanceLeaseCreditor.DataType AND M.TypeOfPayment = 'DISPOSAL'), 0)
WHERE CompanyID = @CompanyID AND SubCategoryID = @SubCategoryID AND ItemDescription = @ItemDescription
  AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
