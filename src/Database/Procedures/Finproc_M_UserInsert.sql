-- Finproc_M_UserInsert: adds a login (M_User) and returns its new LoginId in the output parameter
-- LoginIdRtn. Caller: clsUser.vb gf_SaveRecord (LoginId, not set: the LoginId is numbered here;
-- UserLogin, UserName, UserPassword, GroupId). The caller then gives the login its companies in
-- M_UserGroup_Access.
INSERT INTO M_User (UserLogin, UserName, UserPassword, GroupId)
VALUES (@UserLogin, IFNULL(@UserName, ''), @UserPassword, @GroupId);

SELECT last_insert_rowid() AS LoginIdRtn;
