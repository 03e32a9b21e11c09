-- Finproc_Trx_GroupReliefDelete: removes a group relief entry (Trx_GroupRelief). Caller:
-- clsGroupRelief.vb gf_DeleteRecord, with CompanyID, FiscalYear and GroupReliefCode.
DELETE FROM Trx_GroupRelief
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND GroupReliefCode = CAST(@GroupReliefCode AS INTEGER);
