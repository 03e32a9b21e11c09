-- Finproc_M_GroupAccessDeleteSec: deletes a user group's rights in every company (M_GroupAccess).
-- Callers: clsUserGroup.vb gf_SaveRecord (before the ticked companies get their default rights
-- again) and gf_DeleteRecord, both with GroupId.
DELETE FROM M_GroupAccess WHERE GroupId = @GroupId;
