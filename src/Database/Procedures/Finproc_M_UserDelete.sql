-- Finproc_M_UserDelete: deletes a login (M_User). Caller: clsUser.vb gf_DeleteRecord (LoginId),
-- which then deletes its M_UserGroup_Access rows itself.
DELETE FROM M_User WHERE LoginId = @LoginId;
