-- Finproc_M_UserUpdate: saves a login (M_User) with LoginId @LoginId. Caller: clsUser.vb
-- gf_SaveRecord (LoginId, UserLogin, UserName, UserPassword, GroupId).
UPDATE M_User SET UserLogin = @UserLogin, UserName = IFNULL(@UserName, ''), UserPassword = @UserPassword,
    GroupId = @GroupId
WHERE LoginId = @LoginId;
