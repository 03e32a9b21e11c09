-- Finproc_M_AccCodeInsert: adds an item description of a schedule (M_AccCode) and returns its new
-- AccCode (an identity) in the output parameter AccCodeRtn. Callers: gf_SaveRecord of
-- clsNonDeductibleExpensesPD.vb (GroupType B-1), clsNonDeductibleExpensesTD.vb (B-2),
-- clsDeferredIncome.vb (B-3), clsDoubleDeductNonTax.vb (C), clsExpendituresUnrealisedGain.vb (D)
-- and clsNonBusinessIncome.vb (E), with CompanyID, Description, GroupType, AccCode (0: the code is
-- new) and AccCodeRtn; each then saves its schedule row under the code read back.
INSERT INTO M_AccCode (CompanyID, Description, GroupType)
VALUES (@CompanyID, IFNULL(@Description, ''), IFNULL(@GroupType, ''));

SELECT AccCode AS AccCodeRtn FROM M_AccCode WHERE rowid = last_insert_rowid();
