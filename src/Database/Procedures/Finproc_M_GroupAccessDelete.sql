-- Finproc_M_GroupAccessDelete: deletes a user group's rights to one menu code in one company
-- (M_GroupAccess). Callers: clsGroupAccess.vb gf_SaveRecord (before the rights are inserted again)
-- and gf_DeleteRecord, both with GroupId, MenuCode, status (always 0, not used) and CompanyId.
DELETE FROM M_GroupAccess WHERE GroupId = @GroupId AND MenuCode = @MenuCode AND CompanyId = @CompanyId;
