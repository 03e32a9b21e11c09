-- Finproc_M_UserGroupDelete: deletes a user group (M_UserGroup). Caller: clsUserGroup.vb
-- gf_DeleteRecord (Id), which then deletes its company links, rights and logins.
DELETE FROM M_UserGroup WHERE Id = @Id;
