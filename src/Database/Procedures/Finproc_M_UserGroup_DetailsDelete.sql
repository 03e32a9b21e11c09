-- Finproc_M_UserGroup_DetailsDelete: deletes the company links of a user group in every company
-- (M_UserGroup_Details). Callers: clsUserGroup.vb gf_SaveRecord (before the ticked companies are
-- linked again) and gf_DeleteRecord, both with GroupId.
DELETE FROM M_UserGroup_Details WHERE GroupId = @GroupId;
