-- Finproc_M_UserGroupInsert: adds a user group (M_UserGroup) and returns its new Id in the output
-- parameter AccCodeRtn. Callers: clsUserGroup.vb gf_SaveRecord and clsImport.vb CreateUserGroup,
-- both with Id (not set: the Id is numbered here), GroupName, Description.
INSERT INTO M_UserGroup (GroupName, Description)
VALUES (IFNULL(@GroupName, ''), IFNULL(@Description, ''));

SELECT last_insert_rowid() AS AccCodeRtn;
