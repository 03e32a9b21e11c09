-- Finproc_M_QualifyingAndNon_DetailsDelete (@CompanyID, @TransferID, @FiscalYear): removes all
-- lines of a transfer. Caller: ClsTransfer.vb gf_DeleteRecord.
DELETE FROM M_QualifyingAndNon_Details
WHERE CompanyID = @CompanyID AND TransferID = @TransferID AND FiscalYear = @FiscalYear;
