-- Finproc_M_CompanyProfileUpdate: saves the company profile (M_CompanyProfile) of @CompanyID.
-- Caller: clsCompanyProfile.vb gf_SaveRecord (every column as a parameter; @CompanyIDRet is not
-- passed on update). A value left out keeps the stored one.
UPDATE M_CompanyProfile SET
    CurrentYear = IFNULL(@CurrentYear, CurrentYear), ParameterID = IFNULL(@ParameterID, ParameterID),
    CompanyNo = IFNULL(@CompanyNo, CompanyNo), CompanyName = IFNULL(@CompanyName, CompanyName),
    FinancialController = IFNULL(@FinancialController, FinancialController),
    AccountantInCharge = IFNULL(@AccountantInCharge, AccountantInCharge),
    AccountsExecutive = IFNULL(@AccountsExecutive, AccountsExecutive),
    Address1 = IFNULL(@Address1, Address1), Address2 = IFNULL(@Address2, Address2), Address3 = IFNULL(@Address3, Address3),
    TelephoneNo = IFNULL(@TelephoneNo, TelephoneNo), FaxNo = IFNULL(@FaxNo, FaxNo),
    QANDNONQDataLock = IFNULL(@QANDNONQDataLock, QANDNONQDataLock), NDETDDataLock = IFNULL(@NDETDDataLock, NDETDDataLock),
    DITDDataLock = IFNULL(@DITDDataLock, DITDDataLock), DEUGDataLock = IFNULL(@DEUGDataLock, DEUGDataLock),
    NBIDataLock = IFNULL(@NBIDataLock, NBIDataLock), IAADataLock = IFNULL(@IAADataLock, IAADataLock),
    RADataLock = IFNULL(@RADataLock, RADataLock), ITADataLock = IFNULL(@ITADataLock, ITADataLock),
    CADDataLock = IFNULL(@CADDataLock, CADDataLock), CASDataLock = IFNULL(@CASDataLock, CASDataLock),
    UOCADataLock = IFNULL(@UOCADataLock, UOCADataLock), FLCDataLock = IFNULL(@FLCDataLock, FLCDataLock),
    BLDataLock = IFNULL(@BLDataLock, BLDataLock), CTLADataLock = IFNULL(@CTLADataLock, CTLADataLock),
    Sec108DataLock = IFNULL(@Sec108DataLock, Sec108DataLock), IEQDataLock = IFNULL(@IEQDataLock, IEQDataLock),
    DTANRDataLock = IFNULL(@DTANRDataLock, DTANRDataLock), YearDataLock = IFNULL(@YearDataLock, YearDataLock),
    AuditFile = IFNULL(@AuditFile, AuditFile),
    CAValue1 = IFNULL(@CAValue1, CAValue1), CAValue2 = IFNULL(@CAValue2, CAValue2),
    DepValue1 = IFNULL(@DepValue1, DepValue1), DepValue2 = IFNULL(@DepValue2, DepValue2),
    DepAsset = IFNULL(@DepAsset, DepAsset), DepDisposal = IFNULL(@DepDisposal, DepDisposal),
    ShowQly = IFNULL(@ShowQly, ShowQly), ShowCADetails = IFNULL(@ShowCADetails, ShowCADetails)
WHERE CompanyID = @CompanyID;
