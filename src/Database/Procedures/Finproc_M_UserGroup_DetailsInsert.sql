-- Finproc_M_UserGroup_DetailsInsert: links a user group to a company (M_UserGroup_Details).
-- Callers: clsUserGroup.vb gf_SaveRecord and clsImport.vb CreateUserGroup (GroupId, CompanyID as
-- Int), clsImport.vb AssignUserGroup and the new-company wizard (GroupId, CompanyId as text).
INSERT INTO M_UserGroup_Details (GroupId, CompanyId)
VALUES (@GroupId, @CompanyID);
