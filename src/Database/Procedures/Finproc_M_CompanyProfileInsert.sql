-- Finproc_M_CompanyProfileInsert: adds a company (M_CompanyProfile) and returns its CompanyID in
-- the output parameter CompanyIDRet. Callers: clsCompanyProfile.vb gf_SaveRecord (all parameters),
-- clsImport.vb CreateNewCompany (no ShowQly, ShowCADetails) and the new-company wizard
-- (stubs/FMergeWizard.vb). A blank CompanyID gets the next number: company ids are numeric text,
-- as M_UserGroup_Details callers bind them as Int. Text left out is blank, flags left out are off,
-- CAValue and DepValue default to 12 months and DepAsset is on, as the import sends them.
INSERT INTO M_CompanyProfile (CompanyID, CurrentYear, ParameterID, CompanyNo, CompanyName,
    FinancialController, AccountantInCharge, AccountsExecutive, Address1, Address2, Address3,
    TelephoneNo, FaxNo, QANDNONQDataLock, NDETDDataLock, DITDDataLock, DEUGDataLock, NBIDataLock,
    IAADataLock, RADataLock, ITADataLock, CADDataLock, CASDataLock, UOCADataLock, FLCDataLock,
    BLDataLock, CTLADataLock, Sec108DataLock, IEQDataLock, DTANRDataLock, YearDataLock, AuditFile,
    CAValue1, CAValue2, DepValue1, DepValue2, DepAsset, DepDisposal, ShowQly, ShowCADetails)
SELECT CASE WHEN IFNULL(@CompanyID, '') = ''
            THEN CAST(IFNULL((SELECT MAX(CAST(CompanyID AS INTEGER)) FROM M_CompanyProfile), 0) + 1 AS TEXT)
            ELSE @CompanyID END,
    IFNULL(@CurrentYear, ''), IFNULL(@ParameterID, ''), IFNULL(@CompanyNo, ''), IFNULL(@CompanyName, ''),
    IFNULL(@FinancialController, ''), IFNULL(@AccountantInCharge, ''), IFNULL(@AccountsExecutive, ''),
    IFNULL(@Address1, ''), IFNULL(@Address2, ''), IFNULL(@Address3, ''),
    IFNULL(@TelephoneNo, ''), IFNULL(@FaxNo, ''),
    IFNULL(@QANDNONQDataLock, 0), IFNULL(@NDETDDataLock, 0), IFNULL(@DITDDataLock, 0), IFNULL(@DEUGDataLock, 0),
    IFNULL(@NBIDataLock, 0), IFNULL(@IAADataLock, 0), IFNULL(@RADataLock, 0), IFNULL(@ITADataLock, 0),
    IFNULL(@CADDataLock, 0), IFNULL(@CASDataLock, 0), IFNULL(@UOCADataLock, 0), IFNULL(@FLCDataLock, 0),
    IFNULL(@BLDataLock, 0), IFNULL(@CTLADataLock, 0), IFNULL(@Sec108DataLock, 0), IFNULL(@IEQDataLock, 0),
    IFNULL(@DTANRDataLock, 0), IFNULL(@YearDataLock, 0), IFNULL(@AuditFile, ''),
    IFNULL(@CAValue1, 12), IFNULL(@CAValue2, 12), IFNULL(@DepValue1, 12), IFNULL(@DepValue2, 12),
    IFNULL(@DepAsset, 1), IFNULL(@DepDisposal, 0), IFNULL(@ShowQly, 0), IFNULL(@ShowCADetails, 0);

SELECT CompanyID AS CompanyIDRet FROM M_CompanyProfile WHERE rowid = last_insert_rowid();
