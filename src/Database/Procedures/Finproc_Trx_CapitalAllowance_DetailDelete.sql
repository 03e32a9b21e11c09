-- Finproc_Trx_CapitalAllowance_DetailDelete (@TrxID): called by clsCapitalAllowanceDetails.vb
-- gf_DeleteRecord after the rows of one period were deleted. An item goes with its last period:
-- while it still has rows of other periods, it stays (the screen then lists them).
DELETE FROM Trx_CapitalAllowance_Detail
WHERE TrxID = @TrxID
  AND NOT EXISTS (SELECT 1 FROM Trx_CapitalAllowance_SubDetail S
                  WHERE S.TrxID = @TrxID AND S.ItemNo = Trx_CapitalAllowance_Detail.ItemNo);
