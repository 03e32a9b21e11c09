-- Finproc_M_UserGroupUpdate: saves the name and description of a user group (M_UserGroup).
-- Caller: clsUserGroup.vb gf_SaveRecord (Id, GroupName, Description).
UPDATE M_UserGroup SET GroupName = @GroupName, Description = IFNULL(@Description, '')
WHERE Id = @Id;
