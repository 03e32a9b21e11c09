-- Finproc_M_GroupAccessInsert: gives a user group its rights to one menu code in one company
-- (M_GroupAccess). Callers: clsGroupAccess.vb gf_SaveRecord, clsUserGroup.vb and
-- clsUserUtilitySub.vb DeleteAccessAndInsertNew, clsImport.vb CreateGroupAccess and the
-- new-company wizard (stubs/FMergeWizard.vb), all with GroupId, MenuCode, Ga_New, Ga_Save,
-- Ga_Delete, Ga_View, CompanyId. A right left out is off.
INSERT INTO M_GroupAccess (GroupId, MenuCode, Ga_New, Ga_Save, Ga_Delete, Ga_View, CompanyId)
VALUES (@GroupId, @MenuCode, IFNULL(@Ga_New, 0), IFNULL(@Ga_Save, 0), IFNULL(@Ga_Delete, 0),
    IFNULL(@Ga_View, 0), @CompanyId);
