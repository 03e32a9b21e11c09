-- Finproc_Trx_CapitalAllowance_MainDelete (@TrxID): called by clsCapitalAllowanceDetails.vb
-- gf_DeleteRecord after the period's rows and the item's detail row were deleted. The header of
-- the item goes with its last detail row: while the item still has one, it stays.
DELETE FROM Trx_CapitalAllowance_Main
WHERE TrxID = @TrxID
  AND NOT EXISTS (SELECT 1 FROM Trx_CapitalAllowance_Detail D WHERE D.TrxID = @TrxID);
