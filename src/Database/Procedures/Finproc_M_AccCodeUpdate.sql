-- Finproc_M_AccCodeUpdate: renames an item description of a schedule (M_AccCode) of the company.
-- Callers: gf_SaveRecord of clsNonDeductibleExpensesPD.vb, clsNonDeductibleExpensesTD.vb,
-- clsDeferredIncome.vb, clsDoubleDeductNonTax.vb, clsExpendituresUnrealisedGain.vb and
-- clsNonBusinessIncome.vb, when the code chosen exists, with CompanyID, Description, GroupType and
-- AccCode (no output).
UPDATE M_AccCode SET Description = IFNULL(@Description, Description), GroupType = IFNULL(@GroupType, GroupType)
WHERE CompanyID = @CompanyID AND AccCode = CAST(@AccCode AS INTEGER);
