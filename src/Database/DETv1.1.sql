-- DETv1.1: the FinDefTax database, written as plain SQLite statements.
-- The stand-in for SQL Server (stubs/SqlHelper.vb) creates a new database file by running this
-- script, as attaching the shipped database would. It holds the schema and the rows the program
-- needs to start: menu, first administrator groups and users, group access template, system
-- settings, system parameters and the import table order. It holds no company: companies are
-- made by the new-company wizard or by importing an export file.
--
-- Types are declared as SQL Server names so the provider returns the .NET types the code reads:
-- NVARCHAR(n) -> String (MaxLength n, read by clsData.gf_SetMaxlength), BIT -> Boolean,
-- DECIMAL -> Decimal, DATETIME -> DateTime, INTEGER -> Int64. Text columns compare without
-- regard to case, as SQL Server does. Identity keys are INTEGER PRIMARY KEY (a new row gets the
-- next number when the key is not given). Column order is the order the code reads with
-- SELECT * by index. Every table that is exported per company has a CompanyID column
-- (clsExport.vb and clsYearEnd.vb read every table with WHERE CompanyID=...).
-- Semicolons stand only at the end of statements, and comments hold no quote marks.

-- ---------------------------------------------------------------------------------------------
-- System tables (not exported)
-- ---------------------------------------------------------------------------------------------

CREATE TABLE M_Menu (
    Code NVARCHAR(100) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE,
    Parent NVARCHAR(100) COLLATE NOCASE,
    Form NVARCHAR(5) COLLATE NOCASE,
    SortSeq INTEGER
);

CREATE TABLE M_User (
    LoginId INTEGER PRIMARY KEY,
    UserLogin NVARCHAR(20) COLLATE NOCASE,
    UserName NVARCHAR(20) COLLATE NOCASE,
    UserPassword NVARCHAR(20) COLLATE NOCASE,
    GroupId INTEGER
);

CREATE TABLE M_UserGroup (
    Id INTEGER PRIMARY KEY,
    GroupName NVARCHAR(20) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE
);

CREATE TABLE M_UserGroup_Details (
    GroupId INTEGER,
    CompanyId NVARCHAR(20) COLLATE NOCASE
);

CREATE TABLE M_SystemNetwork (
    LogInKey NVARCHAR(50) COLLATE NOCASE
);

CREATE TABLE M_SystemSetting (
    Fin_Network INTEGER,
    Fin_Version NVARCHAR(20) COLLATE NOCASE
);

CREATE TABLE M_SystemParameter (
    ParameterType NVARCHAR(20) COLLATE NOCASE,
    ParameterID NVARCHAR(20) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE
);

CREATE TABLE M_TableSequence (
    Fin_TableName NVARCHAR(100) COLLATE NOCASE,
    Fin_Identity BIT DEFAULT 0,
    Fin_UpdateSeq NVARCHAR(10) COLLATE NOCASE,
    Fin_DeleteSeq NVARCHAR(10) COLLATE NOCASE
);

CREATE TABLE Sys_Report_Main (
    ReportID NVARCHAR(20) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE,
    ReportName NVARCHAR(100) COLLATE NOCASE,
    ParameterSelect NVARCHAR(100) COLLATE NOCASE,
    Parent NVARCHAR(100) COLLATE NOCASE,
    SortSeq INTEGER
);

CREATE TABLE Sys_Report_Detail (
    ReportID NVARCHAR(20) COLLATE NOCASE,
    ParameterID NVARCHAR(50) COLLATE NOCASE,
    ParameterDesc NVARCHAR(100) COLLATE NOCASE,
    ParameterName NVARCHAR(50) COLLATE NOCASE,
    ParameterSelect NVARCHAR(500) COLLATE NOCASE,
    ParameterGroupBy NVARCHAR(200) COLLATE NOCASE
);

-- Named only in the export exclusion lists, no column is read by the code.
CREATE TABLE M_Reports (
    ReportName NVARCHAR(100) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE
);

-- Named only in the export exclusion list, no column is read by the code.
CREATE TABLE Temp_Rpt_QuanliyingSummary (
    CompanyID NVARCHAR(20) COLLATE NOCASE
);

-- ---------------------------------------------------------------------------------------------
-- Access rights per company (exported with the company, not imported: group and login ids
-- belong to this database)
-- ---------------------------------------------------------------------------------------------

CREATE TABLE M_UserGroup_Access (
    GroupId INTEGER,
    CompanyId NVARCHAR(20) COLLATE NOCASE,
    LoginId INTEGER
);

-- FiscalYear is read by no query: the Tag of the year combo on the M_GroupAccess form names it.
CREATE TABLE M_GroupAccess (
    GroupId INTEGER,
    MenuCode NVARCHAR(100) COLLATE NOCASE,
    Ga_New BIT DEFAULT 0,
    Ga_Save BIT DEFAULT 0,
    Ga_Delete BIT DEFAULT 0,
    Ga_View BIT DEFAULT 0,
    CompanyId NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE
);

-- ---------------------------------------------------------------------------------------------
-- Company set-up
-- ---------------------------------------------------------------------------------------------

CREATE TABLE M_CompanyProfile (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    CurrentYear NVARCHAR(20) COLLATE NOCASE,
    ParameterID NVARCHAR(20) COLLATE NOCASE,
    CompanyNo NVARCHAR(100) COLLATE NOCASE,
    CompanyName NVARCHAR(100) COLLATE NOCASE,
    FinancialController NVARCHAR(100) COLLATE NOCASE,
    AccountantInCharge NVARCHAR(100) COLLATE NOCASE,
    AccountsExecutive NVARCHAR(100) COLLATE NOCASE,
    Address1 NVARCHAR(100) COLLATE NOCASE,
    Address2 NVARCHAR(100) COLLATE NOCASE,
    Address3 NVARCHAR(100) COLLATE NOCASE,
    TelephoneNo NVARCHAR(20) COLLATE NOCASE,
    FaxNo NVARCHAR(20) COLLATE NOCASE,
    QANDNONQDataLock BIT DEFAULT 0,
    NDETDDataLock BIT DEFAULT 0,
    DITDDataLock BIT DEFAULT 0,
    DEUGDataLock BIT DEFAULT 0,
    NBIDataLock BIT DEFAULT 0,
    IAADataLock BIT DEFAULT 0,
    RADataLock BIT DEFAULT 0,
    ITADataLock BIT DEFAULT 0,
    CADDataLock BIT DEFAULT 0,
    CASDataLock BIT DEFAULT 0,
    UOCADataLock BIT DEFAULT 0,
    FLCDataLock BIT DEFAULT 0,
    BLDataLock BIT DEFAULT 0,
    CTLADataLock BIT DEFAULT 0,
    Sec108DataLock BIT DEFAULT 0,
    IEQDataLock BIT DEFAULT 0,
    DTANRDataLock BIT DEFAULT 0,
    YearDataLock BIT DEFAULT 0,
    AuditFile NVARCHAR(50) COLLATE NOCASE,
    CAValue1 INTEGER DEFAULT 12,
    CAValue2 INTEGER DEFAULT 12,
    DepValue1 INTEGER NOT NULL DEFAULT 12,
    DepValue2 INTEGER NOT NULL DEFAULT 12,
    DepAsset BIT NOT NULL DEFAULT 1,
    DepDisposal BIT NOT NULL DEFAULT 0,
    ShowQly BIT DEFAULT 0,
    ShowCADetails BIT DEFAULT 0
);

CREATE TABLE M_Year (
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    StartDate DATETIME,
    EndDate DATETIME
);

CREATE TABLE M_Period (
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    StartDate DATETIME,
    EndDate DATETIME,
    Quater NVARCHAR(20) COLLATE NOCASE
);

CREATE TABLE M_Quater (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    Quater NVARCHAR(20) COLLATE NOCASE,
    StartDate DATETIME,
    EndDate DATETIME
);

CREATE TABLE M_AuditTeam (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    AuditTeamCode NVARCHAR(20) COLLATE NOCASE,
    AuditorName NVARCHAR(100) COLLATE NOCASE,
    AuditorInitial NVARCHAR(20) COLLATE NOCASE,
    AuditorPosition NVARCHAR(20) COLLATE NOCASE
);

CREATE TABLE M_ReportReferenceNo (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    ScheduleB1 NVARCHAR(20) COLLATE NOCASE,
    ScheduleB2 NVARCHAR(20) COLLATE NOCASE,
    ScheduleB3 NVARCHAR(20) COLLATE NOCASE,
    ScheduleC NVARCHAR(20) COLLATE NOCASE,
    ScheduleD NVARCHAR(20) COLLATE NOCASE,
    ScheduleE NVARCHAR(20) COLLATE NOCASE,
    ScheduleG NVARCHAR(20) COLLATE NOCASE,
    ScheduleI_1 NVARCHAR(20) COLLATE NOCASE,
    ScheduleI_1_1 NVARCHAR(20) COLLATE NOCASE,
    ScheduleI_1_2 NVARCHAR(20) COLLATE NOCASE,
    ScheduleI_2 NVARCHAR(20) COLLATE NOCASE,
    ScheduleI_1_3 NVARCHAR(20) COLLATE NOCASE,
    ScheduleI_3 NVARCHAR(20) COLLATE NOCASE,
    ScheduleJ_2 NVARCHAR(20) COLLATE NOCASE,
    ScheduleJ_2_1 NVARCHAR(20) COLLATE NOCASE,
    ScheduleJ_3 NVARCHAR(20) COLLATE NOCASE,
    ScheduleO NVARCHAR(20) COLLATE NOCASE,
    ScheduleP NVARCHAR(20) COLLATE NOCASE,
    ScheduleP_1_1 NVARCHAR(20) COLLATE NOCASE,
    ScheduleP_1_2 NVARCHAR(20) COLLATE NOCASE,
    ScheduleP_2 NVARCHAR(20) COLLATE NOCASE,
    ScheduleP_2_1 NVARCHAR(20) COLLATE NOCASE,
    ScheduleP_2_2 NVARCHAR(20) COLLATE NOCASE,
    ScheduleQ NVARCHAR(20) COLLATE NOCASE,
    ScheduleQ_1 NVARCHAR(20) COLLATE NOCASE,
    ScheduleQ_2 NVARCHAR(20) COLLATE NOCASE,
    Step4 NVARCHAR(20) COLLATE NOCASE,
    Step5 NVARCHAR(20) COLLATE NOCASE,
    Step6 NVARCHAR(20) COLLATE NOCASE
);

-- Rates are percentages.
CREATE TABLE M_TaxRate (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FromChargeableIncome DECIMAL(18,2) DEFAULT 0,
    ToChargeableIncome DECIMAL(18,2) DEFAULT 0,
    FromTaxRate DECIMAL(18,4) DEFAULT 0,
    AboveChargeableIncome DECIMAL(18,2) DEFAULT 0,
    AboveTaxRate DECIMAL(18,4) DEFAULT 0,
    AverageTaxRate DECIMAL(18,4) DEFAULT 0,
    RA DECIMAL(18,4) DEFAULT 0,
    ITA DECIMAL(18,4) DEFAULT 0,
    IAA DECIMAL(18,4) DEFAULT 0
);

CREATE TABLE M_RateOfCapitalAllowance (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    ClassID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE,
    InitialAllowanceRate DECIMAL(18,4) DEFAULT 0,
    AnnualAllowanceRate DECIMAL(18,4) DEFAULT 0
);

-- ---------------------------------------------------------------------------------------------
-- Qualifying and non-qualifying expenditures
-- ---------------------------------------------------------------------------------------------

-- CompanyID ignores trailing blanks, as SQL Server compares text: the main category lists of
-- clsFinanceLeaseCreditor.vb, clsFinanceLeaseRepayment.vb and clsCapitalAllowanceDetails.vb filter
-- it with the company id followed by a blank.
CREATE TABLE M_MainCategory (
    CategoryID NVARCHAR(20) COLLATE NOCASE,
    CompanyID NVARCHAR(20) COLLATE RTRIM,
    Description NVARCHAR(100) COLLATE NOCASE
);

CREATE TABLE M_SubCategory (
    SubCategoryID NVARCHAR(20) COLLATE NOCASE,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    CategoryID NVARCHAR(20) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE,
    TypeOfFinancingCode NVARCHAR(20) COLLATE NOCASE,
    DepreciationRatePercentage DECIMAL(18,4) DEFAULT 0,
    DepreciationRateDenominator DECIMAL(18,2) DEFAULT 0,
    DepreciationRateNumerator DECIMAL(18,2) DEFAULT 0,
    ThresholdAmount DECIMAL(18,2) DEFAULT 0,
    UseThreshold BIT DEFAULT 0,
    RestrictCarryForward BIT DEFAULT 0
);

-- Item descriptions of the schedules, GroupType B-1, B-2, B-3, C, D or E.
CREATE TABLE M_AccCode (
    AccCode INTEGER PRIMARY KEY,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE,
    GroupType NVARCHAR(20) COLLATE NOCASE
);

-- DataType QUALIFYING or NONQUALIFYING, CodeType AP or CSR, FiscalMonth 99 = closing row.
CREATE TABLE M_QualifyingAndNon_Main (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    SubCategoryID NVARCHAR(20) COLLATE NOCASE,
    DataType NVARCHAR(20) COLLATE NOCASE,
    CodeType NVARCHAR(20) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    Addition DECIMAL(18,2) DEFAULT 0,
    Disposal DECIMAL(18,2) DEFAULT 0,
    FinanceType NVARCHAR(20) COLLATE NOCASE
);

-- Transfers between sub categories.
CREATE TABLE M_QualifyingAndNon_Details (
    TransferID NVARCHAR(20) COLLATE NOCASE,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE,
    DataType NVARCHAR(20) COLLATE NOCASE,
    CodeType NVARCHAR(20) COLLATE NOCASE,
    FromSubCategoryID NVARCHAR(20) COLLATE NOCASE,
    ToSubCategoryID NVARCHAR(20) COLLATE NOCASE,
    Amount DECIMAL(18,2) DEFAULT 0,
    FromType NVARCHAR(20) COLLATE NOCASE,
    ToType NVARCHAR(20) COLLATE NOCASE
);

-- CodeType PRINCIPAL or INTERESTSUSPEND.
CREATE TABLE M_FinanceLeaseCreditor (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    ItemDescription NVARCHAR(100) COLLATE NOCASE,
    SubCategoryID NVARCHAR(20) COLLATE NOCASE,
    DataType NVARCHAR(20) COLLATE NOCASE,
    CodeType NVARCHAR(20) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    Addition DECIMAL(18,2) DEFAULT 0,
    Repayment DECIMAL(18,2) DEFAULT 0,
    Settlement DECIMAL(18,2) DEFAULT 0
);

-- ---------------------------------------------------------------------------------------------
-- Transactions
-- ---------------------------------------------------------------------------------------------

-- One amount per Code and period: PLBEFORETAX, BUSINESSLOSSESS, BUSSINESSFORFEITED,
-- TAXLIABILITIES, DEFERREDLIABILITIES, UNDEROVER.
CREATE TABLE Trx_GeneralValue (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    Code NVARCHAR(20) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE,
    Amount DECIMAL(18,2) DEFAULT 0
);

-- GroupType PAYMENTRECOVERY or PROVISIONTAXATION.
CREATE TABLE Trx_UnderOverProvision (
    TrxID INTEGER PRIMARY KEY,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    GroupType NVARCHAR(20) COLLATE NOCASE,
    Amount DECIMAL(18,2) DEFAULT 0,
    Description NVARCHAR(100) COLLATE NOCASE
);

-- DataType EXPENDITURE or RESIDUAL.
CREATE TABLE Trx_TaxWrittenDown (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    DataType NVARCHAR(20) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    Additions DECIMAL(18,2) DEFAULT 0,
    Disposal DECIMAL(18,2) DEFAULT 0,
    InitialAllowance DECIMAL(18,2) DEFAULT 0,
    AnnualAllowance DECIMAL(18,2) DEFAULT 0
);

CREATE TABLE Trx_CapitalAllowanceSummary (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    NetBalancingAllowance DECIMAL(18,2) DEFAULT 0,
    InitialAllowance DECIMAL(18,2) DEFAULT 0,
    AnnualAllowance DECIMAL(18,2) DEFAULT 0,
    CapitalAllowanceForfeithed DECIMAL(18,2) DEFAULT 0,
    OtherAdjustment DECIMAL(18,2) DEFAULT 0,
    CapitalAllowanceUtilised DECIMAL(18,2) DEFAULT 0,
    ResidualExpenditureBF DECIMAL(18,2) DEFAULT 0,
    ResidualExpenditureCF DECIMAL(18,2) DEFAULT 0,
    IBAUtilised DECIMAL(18,2) DEFAULT 0
);

CREATE TABLE Trx_CapitalAllowance_Main (
    TrxID NVARCHAR(20) COLLATE NOCASE,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    SubCategoryID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    Header NVARCHAR(100) COLLATE NOCASE
);

CREATE TABLE Trx_CapitalAllowance_Detail (
    TrxID NVARCHAR(20) COLLATE NOCASE,
    ItemNo NVARCHAR(20) COLLATE NOCASE,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    SubCategoryID NVARCHAR(20) COLLATE NOCASE,
    ClassID NVARCHAR(20) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE,
    YearOfPurchase NVARCHAR(4) COLLATE NOCASE,
    UseFormula BIT DEFAULT 0
);

-- DataType EXPENDITURE or RESIDUAL.
CREATE TABLE Trx_CapitalAllowance_SubDetail (
    TrxID NVARCHAR(20) COLLATE NOCASE,
    ItemNo NVARCHAR(20) COLLATE NOCASE,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    SubCategoryID NVARCHAR(20) COLLATE NOCASE,
    DataType NVARCHAR(20) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    Additions DECIMAL(18,2) DEFAULT 0,
    Disposal DECIMAL(18,2) DEFAULT 0
);

CREATE TABLE Trx_BalanceAllowanceCharges_Main (
    TrxID INTEGER PRIMARY KEY,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    SubCategoryID NVARCHAR(20) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE,
    DateOfAcquisition DATETIME,
    Clawback BIT DEFAULT 0
);

-- DataType QUALIFYING or NONQUALIFYING.
CREATE TABLE Trx_BalanceAllowanceCharges_Details (
    TrxID INTEGER,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    SubCategoryID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    DataType NVARCHAR(20) COLLATE NOCASE,
    DisposalProceed DECIMAL(18,2) DEFAULT 0,
    Cost DECIMAL(18,2) DEFAULT 0,
    AccumulatedDepreciation DECIMAL(18,2) DEFAULT 0,
    TWDV DECIMAL(18,2) DEFAULT 0,
    NotionAllowance DECIMAL(18,2) DEFAULT 0
);

-- TypeOfPayment LEASERENTAL or DISPOSAL.
CREATE TABLE Trx_FinanceLeaseRepayment_Main (
    TrxID NVARCHAR(20) COLLATE NOCASE,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    SubCategoryID NVARCHAR(20) COLLATE NOCASE,
    ItemDescription NVARCHAR(100) COLLATE NOCASE,
    TypeOfPayment NVARCHAR(20) COLLATE NOCASE
);

CREATE TABLE Trx_FinanceLeaseRepayment_Details (
    TrxID NVARCHAR(20) COLLATE NOCASE,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    SubCategoryID NVARCHAR(20) COLLATE NOCASE,
    DataType NVARCHAR(20) COLLATE NOCASE,
    ItemDescription NVARCHAR(100) COLLATE NOCASE,
    Principal DECIMAL(18,2) DEFAULT 0,
    Interest DECIMAL(18,2) DEFAULT 0
);

CREATE TABLE Trx_DeferredIncomeTD (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    AccCode INTEGER,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    ClosingBalance DECIMAL(18,2) DEFAULT 0
);

CREATE TABLE Trx_DoubleDeductNonTaxPD (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    AccCode INTEGER,
    Amount DECIMAL(18,2) DEFAULT 0
);

CREATE TABLE Trx_ExpendituresUnrealizedGain (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    AccCode INTEGER,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    ClosingBalance DECIMAL(18,2) DEFAULT 0
);

CREATE TABLE Trx_NonBusinessIncome (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    AccCode INTEGER,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    IncomeCurrentYear DECIMAL(18,2) DEFAULT 0,
    ClosingBalance DECIMAL(18,2) DEFAULT 0,
    TaxAtSource DECIMAL(18,2) DEFAULT 0
);

CREATE TABLE Trx_NonDeductableExpensesPD (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    AccCode INTEGER,
    Amount DECIMAL(18,2) DEFAULT 0,
    DeductFromAggregate BIT DEFAULT 0
);

CREATE TABLE Trx_NonDeductableExpensesTD (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    AccCode INTEGER,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    ClosingBalance DECIMAL(18,2) DEFAULT 0
);

-- In the allowance tables CurrentYear is the amount for the current year, not a year.
CREATE TABLE Trx_IndustrialAdjustmentAllowance (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    CurrentYear DECIMAL(18,2) DEFAULT 0,
    AmountForfeithed DECIMAL(18,2) DEFAULT 0,
    OtherAdjustment DECIMAL(18,2) DEFAULT 0,
    Utilised DECIMAL(18,2) DEFAULT 0,
    Description NVARCHAR(100) COLLATE NOCASE
);

CREATE TABLE Trx_IndustrialAdjustmentAllowance_Deductible (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    CurrentYear DECIMAL(18,2) DEFAULT 0,
    AmountForfeithed DECIMAL(18,2) DEFAULT 0,
    OtherAdjustment DECIMAL(18,2) DEFAULT 0,
    Utilised DECIMAL(18,2) DEFAULT 0,
    Description NVARCHAR(100) COLLATE NOCASE
);

CREATE TABLE Trx_InvestmentTaxAllowance (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    CurrentYear DECIMAL(18,2) DEFAULT 0,
    AmountForfeithed DECIMAL(18,2) DEFAULT 0,
    OtherAdjustment DECIMAL(18,2) DEFAULT 0,
    Utilised DECIMAL(18,2) DEFAULT 0,
    Description NVARCHAR(100) COLLATE NOCASE
);

CREATE TABLE Trx_InvestmentTaxAllowance_Deductible (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    CurrentYear DECIMAL(18,2) DEFAULT 0,
    AmountForfeithed DECIMAL(18,2) DEFAULT 0,
    OtherAdjustment DECIMAL(18,2) DEFAULT 0,
    Utilised DECIMAL(18,2) DEFAULT 0,
    Description NVARCHAR(100) COLLATE NOCASE
);

CREATE TABLE Trx_ReinvestmentAllowance (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    CurrentYear DECIMAL(18,2) DEFAULT 0,
    AmountForfeithed DECIMAL(18,2) DEFAULT 0,
    OtherAdjustment DECIMAL(18,2) DEFAULT 0,
    Utilised DECIMAL(18,2) DEFAULT 0,
    Description NVARCHAR(100) COLLATE NOCASE
);

CREATE TABLE Trx_ReinvestmentAllowance_Deductible (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    CurrentYear DECIMAL(18,2) DEFAULT 0,
    AmountForfeithed DECIMAL(18,2) DEFAULT 0,
    OtherAdjustment DECIMAL(18,2) DEFAULT 0,
    Utilised DECIMAL(18,2) DEFAULT 0,
    Description NVARCHAR(100) COLLATE NOCASE
);

CREATE TABLE Trx_Sec108TaxCredit (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    Addition DECIMAL(18,2) DEFAULT 0,
    Utilised DECIMAL(18,2) DEFAULT 0
);

CREATE TABLE Trx_DefferedTaxAssets (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    HistoricalAdjustment DECIMAL(18,2) DEFAULT 0,
    CurrentAmount DECIMAL(18,2) DEFAULT 0
);

-- GroupType is an income component (M_SystemParameter INCOMECOM).
CREATE TABLE Trx_EquityComponents_Main (
    ItemDescription NVARCHAR(100) COLLATE NOCASE,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    GroupType NVARCHAR(20) COLLATE NOCASE,
    PreviousYearTaxRate DECIMAL(18,4) DEFAULT 0,
    CurrentYearTaxRate DECIMAL(18,4) DEFAULT 0,
    LessIncomeComponent DECIMAL(18,2) DEFAULT 0
);

-- CodeType HA or CF.
CREATE TABLE Trx_EquityComponents_Details (
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    FiscalMonth NVARCHAR(2) COLLATE NOCASE,
    ItemDescription NVARCHAR(100) COLLATE NOCASE,
    CodeType NVARCHAR(20) COLLATE NOCASE,
    TaxBase DECIMAL(18,2) DEFAULT 0,
    TaxRate DECIMAL(18,4) DEFAULT 0,
    CarryAmount DECIMAL(18,2) DEFAULT 0
);

-- GroupReliefType is SURRENDER or CLAIM (M_SystemParameter GROUPRELIEF). The insert procedure
-- numbers GroupReliefCode.
CREATE TABLE Trx_GroupRelief (
    GroupReliefCode INTEGER,
    CompanyID NVARCHAR(20) COLLATE NOCASE,
    FiscalYear NVARCHAR(20) COLLATE NOCASE,
    GroupReliefType NVARCHAR(20) COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE,
    Amount DECIMAL(18,2) DEFAULT 0,
    AdjIncomeLosses DECIMAL(18,2) DEFAULT 0
);

-- ---------------------------------------------------------------------------------------------
-- Views
-- ---------------------------------------------------------------------------------------------

-- Expenditure rows with the main category of their sub category (ClsTransfer.vb,
-- clsQualifyingAndNon.vb read CategoryID from it).
CREATE VIEW Select_QualifyingandNon AS
SELECT Q.CompanyID, Q.FiscalYear, Q.FiscalMonth, Q.SubCategoryID, S.CategoryID,
       Q.DataType, Q.CodeType, Q.HistoricalAdjustment, Q.Addition, Q.Disposal, Q.FinanceType
FROM M_QualifyingAndNon_Main Q
LEFT JOIN M_SubCategory S ON S.SubCategoryID = Q.SubCategoryID AND S.CompanyID = Q.CompanyID;

-- Finance lease rows with the main category of their sub category (clsFinanceLeaseCreditor.vb).
CREATE VIEW Select_FinanceLeaseCreditor AS
SELECT F.CompanyID, F.FiscalYear, F.FiscalMonth, F.SubCategoryID, F.ItemDescription, S.CategoryID,
       F.DataType, F.CodeType, F.HistoricalAdjustment, F.Addition, F.Repayment, F.Settlement
FROM M_FinanceLeaseCreditor F
LEFT JOIN M_SubCategory S ON S.SubCategoryID = F.SubCategoryID AND S.CompanyID = F.CompanyID;

-- The income of each period of a year and what is set against it, as the computation screens and
-- reports work it out: profit/(loss) before taxation (Trx_GeneralValue PLBEFORETAX), non-deductible
-- expenses (permanent difference, B-1), the movements of non-deductible expenses and deferred income
-- (temporary difference, B-2 and B-3), double deduction items and non-taxable income (C), the
-- movement of deferred expenditures and unrealised gains (D), non-business income (E), the capital
-- and industrial building allowances utilised (Trx_CapitalAllowanceSummary) and the industrial
-- adjustment, reinvestment and investment tax allowances utilised, each also recognised as a deferred
-- tax asset (the _Deductible tables).
--   AdjustedIncome = PL + B1 + B2 + B3 - C - D - E (non-business income is taxed apart);
--   StatutoryIncome = AdjustedIncome - CA - IBA;
--   AggregateIncome = StatutoryIncome - the six incentive allowances + E.
-- The movement of a temporary difference is its closing balance less its historical adjustment less
-- the closing balance it starts from: that of the period before, or, for the first period and in a
-- company that keeps one transaction a year, that of the last period of the previous year.
-- Entries is 1 when anything of the above is entered for the period.
CREATE VIEW Select_PeriodIncome AS
SELECT W.*, W.PL + W.B1 + W.B2 + W.B3 - W.C - W.D - W.E AS AdjustedIncome,
       W.PL + W.B1 + W.B2 + W.B3 - W.C - W.D - W.E - W.CA - W.IBA AS StatutoryIncome,
       W.PL + W.B1 + W.B2 + W.B3 - W.C - W.D - W.CA - W.IBA - W.IAA - W.IAAD - W.RA - W.RAD - W.ITA - W.ITAD AS AggregateIncome
FROM (
    SELECT V.CompanyID, V.FiscalYear, V.FiscalMonth, V.Period,
           IFNULL(V.PL, 0) AS PL, IFNULL(V.B1, 0) AS B1, IFNULL(V.B2, 0) AS B2, IFNULL(V.B3, 0) AS B3, IFNULL(V.C, 0) AS C, IFNULL(V.D, 0) AS D, IFNULL(V.E, 0) AS E,
           IFNULL(V.CA, 0) AS CA, IFNULL(V.IBA, 0) AS IBA, IFNULL(V.IAA, 0) AS IAA, IFNULL(V.IAAD, 0) AS IAAD, IFNULL(V.RA, 0) AS RA, IFNULL(V.RAD, 0) AS RAD, IFNULL(V.ITA, 0) AS ITA, IFNULL(V.ITAD, 0) AS ITAD,
           COALESCE(V.PL, V.B1, V.B2, V.B3, V.C, V.D, V.E, V.CA, V.IBA, V.IAA, V.IAAD, V.RA, V.RAD, V.ITA, V.ITAD) IS NOT NULL AS Entries
    FROM (
        SELECT O.CompanyID, O.FiscalYear, O.FiscalMonth, O.Period,
               (SELECT SUM(IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G WHERE G.CompanyID = O.CompanyID AND G.FiscalYear = O.FiscalYear AND G.Code = 'PLBEFORETAX'
                       AND CAST(G.FiscalMonth AS INTEGER) = O.Period) AS PL,
               (SELECT SUM(IFNULL(B.Amount, 0)) FROM Trx_NonDeductableExpensesPD B WHERE B.CompanyID = O.CompanyID AND B.FiscalYear = O.FiscalYear
                       AND CAST(B.FiscalMonth AS INTEGER) = O.Period) AS B1,
               (SELECT SUM(IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
                            - IFNULL((SELECT X.ClosingBalance FROM Trx_NonDeductableExpensesTD X WHERE X.CompanyID = T.CompanyID AND X.AccCode = T.AccCode
                                        AND X.FiscalYear = O.OpenYear AND CAST(X.FiscalMonth AS INTEGER) = O.OpenMonth), 0))
                    FROM Trx_NonDeductableExpensesTD T WHERE T.CompanyID = O.CompanyID AND T.FiscalYear = O.FiscalYear AND CAST(T.FiscalMonth AS INTEGER) = O.Period) AS B2,
               (SELECT SUM(IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
                            - IFNULL((SELECT X.ClosingBalance FROM Trx_DeferredIncomeTD X WHERE X.CompanyID = T.CompanyID AND X.AccCode = T.AccCode
                                        AND X.FiscalYear = O.OpenYear AND CAST(X.FiscalMonth AS INTEGER) = O.OpenMonth), 0))
                    FROM Trx_DeferredIncomeTD T WHERE T.CompanyID = O.CompanyID AND T.FiscalYear = O.FiscalYear AND CAST(T.FiscalMonth AS INTEGER) = O.Period) AS B3,
               (SELECT SUM(IFNULL(C.Amount, 0)) FROM Trx_DoubleDeductNonTaxPD C WHERE C.CompanyID = O.CompanyID AND C.FiscalYear = O.FiscalYear
                       AND CAST(C.FiscalMonth AS INTEGER) = O.Period) AS C,
               (SELECT SUM(IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
                            - IFNULL((SELECT X.ClosingBalance FROM Trx_ExpendituresUnrealizedGain X WHERE X.CompanyID = T.CompanyID AND X.AccCode = T.AccCode
                                        AND X.FiscalYear = O.OpenYear AND CAST(X.FiscalMonth AS INTEGER) = O.OpenMonth), 0))
                    FROM Trx_ExpendituresUnrealizedGain T WHERE T.CompanyID = O.CompanyID AND T.FiscalYear = O.FiscalYear AND CAST(T.FiscalMonth AS INTEGER) = O.Period) AS D,
               (SELECT SUM(IFNULL(E.IncomeCurrentYear, 0)) FROM Trx_NonBusinessIncome E WHERE E.CompanyID = O.CompanyID AND E.FiscalYear = O.FiscalYear
                       AND CAST(E.FiscalMonth AS INTEGER) = O.Period) AS E,
               (SELECT SUM(IFNULL(S.CapitalAllowanceUtilised, 0)) FROM Trx_CapitalAllowanceSummary S WHERE S.CompanyID = O.CompanyID AND S.FiscalYear = O.FiscalYear
                       AND CAST(S.FiscalMonth AS INTEGER) = O.Period) AS CA,
               (SELECT SUM(IFNULL(S.IBAUtilised, 0)) FROM Trx_CapitalAllowanceSummary S WHERE S.CompanyID = O.CompanyID AND S.FiscalYear = O.FiscalYear
                       AND CAST(S.FiscalMonth AS INTEGER) = O.Period) AS IBA,
               (SELECT SUM(IFNULL(A.Utilised, 0)) FROM Trx_IndustrialAdjustmentAllowance A WHERE A.CompanyID = O.CompanyID AND A.FiscalYear = O.FiscalYear
                       AND CAST(A.FiscalMonth AS INTEGER) = O.Period) AS IAA,
               (SELECT SUM(IFNULL(A.Utilised, 0)) FROM Trx_IndustrialAdjustmentAllowance_Deductible A WHERE A.CompanyID = O.CompanyID AND A.FiscalYear = O.FiscalYear
                       AND CAST(A.FiscalMonth AS INTEGER) = O.Period) AS IAAD,
               (SELECT SUM(IFNULL(A.Utilised, 0)) FROM Trx_ReinvestmentAllowance A WHERE A.CompanyID = O.CompanyID AND A.FiscalYear = O.FiscalYear
                       AND CAST(A.FiscalMonth AS INTEGER) = O.Period) AS RA,
               (SELECT SUM(IFNULL(A.Utilised, 0)) FROM Trx_ReinvestmentAllowance_Deductible A WHERE A.CompanyID = O.CompanyID AND A.FiscalYear = O.FiscalYear
                       AND CAST(A.FiscalMonth AS INTEGER) = O.Period) AS RAD,
               (SELECT SUM(IFNULL(A.Utilised, 0)) FROM Trx_InvestmentTaxAllowance A WHERE A.CompanyID = O.CompanyID AND A.FiscalYear = O.FiscalYear
                       AND CAST(A.FiscalMonth AS INTEGER) = O.Period) AS ITA,
               (SELECT SUM(IFNULL(A.Utilised, 0)) FROM Trx_InvestmentTaxAllowance_Deductible A WHERE A.CompanyID = O.CompanyID AND A.FiscalYear = O.FiscalYear
                       AND CAST(A.FiscalMonth AS INTEGER) = O.Period) AS ITAD
        FROM (
            SELECT Y.*, CASE WHEN Y.Period > 1 AND Y.TransType <> 'YEAR' THEN Y.FiscalYear ELSE Y.PrevYear END AS OpenYear,
                   CASE WHEN Y.Period > 1 AND Y.TransType <> 'YEAR' THEN Y.Period - 1
                        ELSE (SELECT MAX(CAST(X.FiscalMonth AS INTEGER)) FROM M_Period X
                              WHERE X.CompanyID = Y.CompanyID AND X.FiscalYear = Y.PrevYear) END AS OpenMonth
            FROM (
                SELECT P.CompanyID, P.FiscalYear, P.FiscalMonth, CAST(P.FiscalMonth AS INTEGER) AS Period,
                       IFNULL((SELECT C.ParameterID FROM M_CompanyProfile C WHERE C.CompanyID = P.CompanyID), '') AS TransType,
                       (SELECT Y.FiscalYear FROM M_Year Y
                        WHERE Y.CompanyID = P.CompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(P.FiscalYear AS INTEGER)
                        ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
                FROM M_Period P
            ) Y
        ) O
    ) V
) W;

-- The income of a year from its first period to each period (Select_PeriodIncome summed), with the
-- group relief claimed in the year (Trx_GroupRelief CLAIM), the chargeable income (aggregate income
-- less that relief) and the year's tax rate (M_TaxRate.AboveTaxRate, a percentage), as the
-- computation of income, Schedule O and the current taxation liabilities reports show them.
-- Entered is 1 when anything of the income is entered or a claim is made.
CREATE VIEW Select_ChargeableIncome AS
SELECT S.*, IFNULL(C.GR, 0) AS GR, S.Aggregate - IFNULL(C.GR, 0) AS Chargeable, S.Entries OR IFNULL(C.Claims, 0) > 0 AS Entered,
       IFNULL((SELECT R.AboveTaxRate FROM M_TaxRate R WHERE R.CompanyID = S.CompanyID AND R.FiscalYear = S.FiscalYear), 0) AS Rate
FROM (
    SELECT P.CompanyID, P.FiscalYear, P.Period,
           SUM(V.PL) AS PL, SUM(V.B1) AS B1, SUM(V.B2) AS B2, SUM(V.B3) AS B3, SUM(V.C) AS C, SUM(V.D) AS D, SUM(V.E) AS E,
           SUM(V.AdjustedIncome) AS Adjusted, SUM(V.CA) AS CA, SUM(V.IBA) AS IBA, SUM(V.StatutoryIncome) AS Statutory,
           SUM(V.IAA) AS IAA, SUM(V.IAAD) AS IAAD, SUM(V.RA) AS RA, SUM(V.RAD) AS RAD, SUM(V.ITA) AS ITA, SUM(V.ITAD) AS ITAD,
           SUM(V.AggregateIncome) AS Aggregate, MAX(V.Entries) AS Entries
    FROM (SELECT DISTINCT M.CompanyID, M.FiscalYear, CAST(M.FiscalMonth AS INTEGER) AS Period FROM M_Period M) P
    INNER JOIN Select_PeriodIncome V ON V.CompanyID = P.CompanyID AND V.FiscalYear = P.FiscalYear AND V.Period BETWEEN 1 AND P.Period
    GROUP BY P.CompanyID, P.FiscalYear, P.Period
) S
LEFT JOIN (SELECT R.CompanyID, R.FiscalYear, COUNT(*) AS Claims, SUM(IFNULL(R.Amount, 0)) AS GR FROM Trx_GroupRelief R
           WHERE R.GroupReliefType = 'CLAIM' GROUP BY R.CompanyID, R.FiscalYear) C ON C.CompanyID = S.CompanyID AND C.FiscalYear = S.FiscalYear;

-- The capital allowance of each period of a year, as the Capital Allowance Summary shows it
-- (Finproc_Rpt_SummaryeCapitalAllowances, Finproc_Rpt_UtilisationCapitalAllowance, the year end
-- closing row): initial and annual allowance from the Capital Allowance Detail rows of the period
-- (qualifying additions x the class's initial rate; historical adjustment + additions - disposal
-- x its annual rate, percent), the Tax Written Down allowances (its RESIDUAL row), the balancing
-- allowances less charges of the period's disposals (as the Balancing Allowance/Charges screen
-- works them out) and what is entered on the summary; Movement is what the period adds to the
-- allowance carried forward.
CREATE VIEW Select_CapitalAllowancePeriod AS
SELECT V.*, V.HistoricalAdjustment + V.InitialAllowance + V.AnnualAllowance + V.InitialAllowanceTWD + V.AnnualAllowanceTWD
       + V.NetBalancingAllowance - V.CapitalAllowanceForfeithed + V.OtherAdjustment - V.CapitalAllowanceUtilised - V.IBAUtilised AS Movement
FROM (
    SELECT P.CompanyID, P.FiscalYear, P.FiscalMonth, CAST(P.FiscalMonth AS INTEGER) AS Period,
           IFNULL(E.HistoricalAdjustment, 0) AS HistoricalAdjustment,
           IFNULL(A.InitialAllowance, 0) AS InitialAllowance, IFNULL(A.AnnualAllowance, 0) AS AnnualAllowance,
           IFNULL(T.InitialAllowance, 0) AS InitialAllowanceTWD, IFNULL(T.AnnualAllowance, 0) AS AnnualAllowanceTWD,
           -IFNULL(B.Net, 0) AS NetBalancingAllowance,
           IFNULL(E.CapitalAllowanceForfeithed, 0) AS CapitalAllowanceForfeithed, IFNULL(E.OtherAdjustment, 0) AS OtherAdjustment,
           IFNULL(E.CapitalAllowanceUtilised, 0) AS CapitalAllowanceUtilised, IFNULL(E.IBAUtilised, 0) AS IBAUtilised
    FROM M_Period P
    LEFT JOIN (SELECT S.CompanyID, S.FiscalYear, S.Period, SUM(IFNULL(S.Additions, 0) * S.InitialAllowanceRate / 100.0) AS InitialAllowance,
                      SUM((IFNULL(S.HistoricalAdjustment, 0) + IFNULL(S.Additions, 0) - IFNULL(S.Disposal, 0)) * S.AnnualAllowanceRate / 100.0) AS AnnualAllowance
               FROM (SELECT S.*, CAST(S.FiscalMonth AS INTEGER) AS Period,
                            IFNULL((SELECT R.InitialAllowanceRate FROM M_RateOfCapitalAllowance R WHERE R.CompanyID = S.CompanyID AND R.ClassID = D.ClassID AND R.FiscalYear = S.FiscalYear),
                                   IFNULL((SELECT R.InitialAllowanceRate FROM M_RateOfCapitalAllowance R WHERE R.CompanyID = S.CompanyID AND R.ClassID = D.ClassID LIMIT 1), 0)) AS InitialAllowanceRate,
                            IFNULL((SELECT R.AnnualAllowanceRate FROM M_RateOfCapitalAllowance R WHERE R.CompanyID = S.CompanyID AND R.ClassID = D.ClassID AND R.FiscalYear = S.FiscalYear),
                                   IFNULL((SELECT R.AnnualAllowanceRate FROM M_RateOfCapitalAllowance R WHERE R.CompanyID = S.CompanyID AND R.ClassID = D.ClassID LIMIT 1), 0)) AS AnnualAllowanceRate
                     FROM Trx_CapitalAllowance_SubDetail S
                     INNER JOIN Trx_CapitalAllowance_Detail D ON D.TrxID = S.TrxID AND D.ItemNo = S.ItemNo AND D.CompanyID = S.CompanyID
                     WHERE S.DataType = 'EXPENDITURE') S
               GROUP BY S.CompanyID, S.FiscalYear, S.Period) A
           ON A.CompanyID = P.CompanyID AND A.FiscalYear = P.FiscalYear AND A.Period = CAST(P.FiscalMonth AS INTEGER)
    LEFT JOIN (SELECT T.CompanyID, T.FiscalYear, CAST(T.FiscalMonth AS INTEGER) AS Period,
                      SUM(IFNULL(T.InitialAllowance, 0)) AS InitialAllowance, SUM(IFNULL(T.AnnualAllowance, 0)) AS AnnualAllowance
               FROM Trx_TaxWrittenDown T WHERE T.DataType = 'RESIDUAL'
               GROUP BY T.CompanyID, T.FiscalYear, CAST(T.FiscalMonth AS INTEGER)) T
           ON T.CompanyID = P.CompanyID AND T.FiscalYear = P.FiscalYear AND T.Period = CAST(P.FiscalMonth AS INTEGER)
    LEFT JOIN (SELECT B.CompanyID, B.FiscalYear, CAST(B.FiscalMonth AS INTEGER) AS Period,
                      SUM(CASE WHEN M.Clawback = 1 THEN IFNULL(B.Cost, 0) - IFNULL(B.TWDV, 0) - IFNULL(B.NotionAllowance, 0)
                               WHEN B.DataType = 'QUALIFYING' THEN MIN(IFNULL(B.DisposalProceed, 0) - IFNULL(B.TWDV, 0),
                                                                      IFNULL(B.Cost, 0) - IFNULL(B.TWDV, 0) - IFNULL(B.NotionAllowance, 0))
                               ELSE IFNULL(B.DisposalProceed, 0) - IFNULL(B.TWDV, 0) END) AS Net
               FROM Trx_BalanceAllowanceCharges_Details B
               INNER JOIN Trx_BalanceAllowanceCharges_Main M ON M.TrxID = B.TrxID AND M.CompanyID = B.CompanyID
               GROUP BY B.CompanyID, B.FiscalYear, CAST(B.FiscalMonth AS INTEGER)) B
           ON B.CompanyID = P.CompanyID AND B.FiscalYear = P.FiscalYear AND B.Period = CAST(P.FiscalMonth AS INTEGER)
    LEFT JOIN (SELECT E.CompanyID, E.FiscalYear, CAST(E.FiscalMonth AS INTEGER) AS Period,
                      SUM(IFNULL(E.HistoricalAdjustment, 0)) AS HistoricalAdjustment, SUM(IFNULL(E.CapitalAllowanceForfeithed, 0)) AS CapitalAllowanceForfeithed,
                      SUM(IFNULL(E.OtherAdjustment, 0)) AS OtherAdjustment, SUM(IFNULL(E.CapitalAllowanceUtilised, 0)) AS CapitalAllowanceUtilised,
                      SUM(IFNULL(E.IBAUtilised, 0)) AS IBAUtilised
               FROM Trx_CapitalAllowanceSummary E
               GROUP BY E.CompanyID, E.FiscalYear, CAST(E.FiscalMonth AS INTEGER)) E
           ON E.CompanyID = P.CompanyID AND E.FiscalYear = P.FiscalYear AND E.Period = CAST(P.FiscalMonth AS INTEGER)
) V;

-- Equity components with their tax base rows (clsEquityComponent.vb lists its item descriptions).
CREATE VIEW Select_EquityMovement AS
SELECT M.CompanyID, M.FiscalYear, M.FiscalMonth, M.ItemDescription, M.GroupType,
       M.PreviousYearTaxRate, M.CurrentYearTaxRate, M.LessIncomeComponent,
       D.CodeType, D.TaxBase, D.TaxRate, D.CarryAmount
FROM Trx_EquityComponents_Main M
LEFT JOIN Trx_EquityComponents_Details D ON D.CompanyID = M.CompanyID AND D.FiscalYear = M.FiscalYear
     AND D.FiscalMonth = M.FiscalMonth AND D.ItemDescription = M.ItemDescription;

-- ---------------------------------------------------------------------------------------------
-- Menu (clsMenu.vb): rows with Parent Top are tabs, their children are the side buttons
-- (sections) and the children of a section are the list items. Code is the form class opened, and the key of
-- the access rights. A section without children opens the form of its own Code (the Tools
-- buttons, T_YearEnd and Rpt_Others). Form is True on every row that opens a form.
-- The tab codes Setup, QandNQ Expenditures, PPE, Transaction, Report and Tools and the section
-- code PPEWorkFlow are named by the group access screen (clsGroupAccess.vb).
-- Descriptions are the form titles. The report titles are matched by clsReport.gf_IntializeForm
-- and the two template titles by T_GenerateTemplate, character for character.
-- ---------------------------------------------------------------------------------------------

INSERT INTO M_Menu (Code, Description, Parent, Form, SortSeq) VALUES
('Setup', 'Setup', 'Top', 'False', 1),
('QandNQ Expenditures', 'Qualifying / Non-Qualifying', 'Top', 'False', 2),
('PPE', 'Property, Plant and Equipment', 'Top', 'False', 3),
('Transaction', 'Transaction', 'Top', 'False', 4),
('Report', 'Report', 'Top', 'False', 5),
('Tools', 'Tools', 'Top', 'False', 6),

('SetupCompany', 'Company', 'Setup', 'False', 1),
('SetupSecurity', 'Users and Access', 'Setup', 'False', 2),

('M_CompanyProfile', 'Company Profile', 'SetupCompany', 'True', 1),
('M_Period', 'Financial Period', 'SetupCompany', 'True', 2),
('M_AuditTeam', 'Audit Team', 'SetupCompany', 'True', 3),
('M_ReportReferenceNo', 'Report Reference No', 'SetupCompany', 'True', 4),
('M_TaxRate', 'Tax Rate', 'SetupCompany', 'True', 5),
('M_CapitalAllowance', 'Rates of Capital Allowance', 'SetupCompany', 'True', 6),

('M_UserGroup', 'User Group', 'SetupSecurity', 'True', 1),
('M_User', 'User', 'SetupSecurity', 'True', 2),
('M_GroupAccess', 'Group Access', 'SetupSecurity', 'True', 3),
('M_UserUtility', 'User Utility', 'SetupSecurity', 'True', 4),

('QNQCategory', 'Expenditure Categories', 'QandNQ Expenditures', 'False', 1),
('QNQExpenditure', 'Expenditure Entries', 'QandNQ Expenditures', 'False', 2),
('QNQFinanceLease', 'Finance Lease', 'QandNQ Expenditures', 'False', 3),
('QNQImport', 'Expenditure Import', 'QandNQ Expenditures', 'False', 4),

('M_MainCategory', 'Main Category', 'QNQCategory', 'True', 1),
('M_SubCategory', 'Sub Category', 'QNQCategory', 'True', 2),

('M_QualifyingAndNon', 'Qualifying and Non-Qualifying Expenditures', 'QNQExpenditure', 'True', 1),
('M_Transfer', 'Transfer', 'QNQExpenditure', 'True', 2),
('M_ComputationDepreciation', 'Computation of Depreciation', 'QNQExpenditure', 'True', 3),

('M_FinanceLeaseCreditor', 'Finance Lease Creditor', 'QNQFinanceLease', 'True', 1),
('Trx_RepaymentSettlement', 'Finance Lease Repayment/Settlement', 'QNQFinanceLease', 'True', 2),

('T_ImportQualifyingAndNon', 'Import Opening Balance Additions/Adjustment', 'QNQImport', 'True', 1),
('T_GenerateTemplate', 'Generate Template (Qualifying and Non Qualifying)', 'QNQImport', 'True', 2),

('PPEWorkFlow', 'Wizard', 'PPE', 'False', 1),
('PPECapitalAllowance', 'Capital Allowance', 'PPE', 'False', 2),
('PPEImport', 'Capital Allowance Import', 'PPE', 'False', 3),

('W_WorkFlow', 'Wizard for Property, Plant and Equipment', 'PPEWorkFlow', 'True', 1),

('Trx_BalancingAllowanceCharges', 'Balancing Allowance/ Charges (Schedule I-1-3)', 'PPECapitalAllowance', 'True', 1),
('Trx_CapitalAllowanceDetail', 'Capital Allowance Detail', 'PPECapitalAllowance', 'True', 2),
('Trx_TaxWrittenDown', 'Tax Written Down', 'PPECapitalAllowance', 'True', 3),
('Trx_CapitalAllowanceSum', 'Capital Allowance Summary (Schedule I-1)', 'PPECapitalAllowance', 'True', 4),

('T_CapitalAllowanceDetail', 'Import Capital Allowance Detail', 'PPEImport', 'True', 1),
('T_GenerateTemplate', 'Generate Template (Capital Allowance)', 'PPEImport', 'True', 2),

('TrxAdjustedIncome', 'Adjusted Income', 'Transaction', 'False', 1),
('TrxAllowances', 'Incentive Allowances', 'Transaction', 'False', 2),
('TrxChargeableIncome', 'Chargeable Income', 'Transaction', 'False', 3),
('TrxCurrentTax', 'Current Taxation', 'Transaction', 'False', 4),
('TrxDeferredTax', 'Deferred Taxation', 'Transaction', 'False', 5),

('Trx_ProfitLossBeforeTax', 'Profit/(Loss) Before Taxation', 'TrxAdjustedIncome', 'True', 1),
('Trx_NonDeductibleExpensesPD', 'Non-Deductible Expenses (Permanent Difference) Schedule B-1', 'TrxAdjustedIncome', 'True', 2),
('Trx_NonDeductibleExpensesTD', 'Non-Deductible Expenses (Temporary Difference) Schedule B-2', 'TrxAdjustedIncome', 'True', 3),
('Trx_DeferredIncome', 'Deferred Income (Temporary Difference) Schedule B-3', 'TrxAdjustedIncome', 'True', 4),
('Trx_DoubleDeductNonTax', 'Double Deduction Item/ Non Taxable Income (Permanent Difference) Schedule C', 'TrxAdjustedIncome', 'True', 5),
('Trx_ExpendituresUnrealisedGain', 'Deferred Expenditures/Unrealised Gains (Schedule D)', 'TrxAdjustedIncome', 'True', 6),
('Trx_NonBusinessIncome', 'Non-Business Income Schedule E', 'TrxAdjustedIncome', 'True', 7),

('Trx_IndustrialAdjustmentAllowance', 'Industrial Adjustment Allowance (IAA) (Schedule I-3)', 'TrxAllowances', 'True', 1),
('Trx_IndustrialAdjustmentAllowance_Deductible', 'Deductible Industrial Adjustment Allowance', 'TrxAllowances', 'True', 2),
('Trx_InvestmentTaxAllowance', 'Investment Tax Allowance (ITA) Schedule J-2-1', 'TrxAllowances', 'True', 3),
('Trx_InvestmentTaxAllowance_Deductible', 'Deductible Investment Tax Allowance', 'TrxAllowances', 'True', 4),
('Trx_ReinvestmentAllowance', 'Reinvestment Allowance (RA) (Schedule J2)', 'TrxAllowances', 'True', 5),
('Trx_ReinvestmentAllowance_Deductible', 'Deductible Reinvestment Allowance', 'TrxAllowances', 'True', 6),

('Trx_GroupRelief', 'Group Relief (Schedule G)', 'TrxChargeableIncome', 'True', 1),
('Trx_BusinessLosses', 'Business Losses Schedule J-3', 'TrxChargeableIncome', 'True', 2),

('Trx_CurrentTaxLiabilities', 'Current Taxation Liabilities/(Assets) Schedule Q', 'TrxCurrentTax', 'True', 1),
('Trx_PaymentRecoveryTax', 'Payment/(Recovery) of Taxation Expenses Entry (Schedule Q-1)', 'TrxCurrentTax', 'True', 2),
('Trx_UnderOverProvisionTaxation', 'Under/(Over) Provision of Current Taxation In Previous Year (Schedule Q-2)', 'TrxCurrentTax', 'True', 3),
('Trx_Sec108TaxCredit', 'Section 108 Tax Credit', 'TrxCurrentTax', 'True', 4),

('Trx_DeferredTaxLiabilities', 'Deferred Tax Liabilities/(Assets) (Schedule P-1-1)', 'TrxDeferredTax', 'True', 1),
('Trx_EquityComponent', 'Equity Components (Schedule P-2)', 'TrxDeferredTax', 'True', 2),
('Trx_DefferedTaxAssets', 'Deferred Tax Assets Not Recognized', 'TrxDeferredTax', 'True', 3),
('Trx_UnderOverProvision', 'Under/Over Provision', 'TrxDeferredTax', 'True', 4),

('RptTaxComputation', 'Tax Computation Reports', 'Report', 'False', 1),
('RptCapitalAllowance', 'Capital Allowance Reports', 'Report', 'False', 2),
('RptAllowances', 'Incentive Allowance Reports', 'Report', 'False', 3),
('RptDeferredTax', 'Deferred Taxation Reports', 'Report', 'False', 4),
('Rpt_Others', 'Others Listing Report', 'Report', 'True', 5),

('Rpt_ChargeableIncome', 'Computation of Chargeable Income', 'RptTaxComputation', 'True', 1),
('Rpt_Schedule0', 'Reconciliation of Income Tax Expenses', 'RptTaxComputation', 'True', 2),
('Rpt_CurrentTaxationLiabilities', 'Current Taxation Liabilities / (Assets)', 'RptTaxComputation', 'True', 3),
('Rpt_Section108', 'Section 108 Tax Credit Report', 'RptTaxComputation', 'True', 4),
('Rpt_NonBusinessIncome', 'Non-Business Income', 'RptTaxComputation', 'True', 5),

('Rpt_QualifyingAndNon', 'Qualifying and Non-Qualifying Expenditures Summary', 'RptCapitalAllowance', 'True', 1),
('Rpt_FinanceLeaseCreditor', 'Finance Lease Creditor Report', 'RptCapitalAllowance', 'True', 2),
('Rpt_BalancingAllowanceCharges', 'Balancing Allowances / Charges', 'RptCapitalAllowance', 'True', 3),
('Rpt_CapitalAllowance', 'Schedule Of Capital Allowance (Provisional)', 'RptCapitalAllowance', 'True', 4),
('Rpt_TaxWrittenDownSummary', 'Capital Allowance Summary', 'RptCapitalAllowance', 'True', 5),
('Rpt_CapitalAllowanceSum', 'Utilisation of Capital Allowance Report', 'RptCapitalAllowance', 'True', 6),

('Rpt_IndustrialAdjustmentAllowanceSummary', 'Industrial Adjustment Allowances (Not Recognized as Deferred Tax Assets) Summary', 'RptAllowances', 'True', 1),
('Rpt_IndustrialAdjustmentAllowanceDeductibleSummary', 'Industrial Adjustment Allowances (Recognized as Deferred Tax Assets) Summary', 'RptAllowances', 'True', 2),
('Rpt_InvestmentTaxAllowanceSummary', 'Investment Tax Allowance (Not Recognized as Deferred Tax Assets) Summary', 'RptAllowances', 'True', 3),
('Rpt_InvestmentTaxAllowanceDeductibleSummary', 'Investment Tax Allowance (Recognized as Deferred Tax Assets) Summary', 'RptAllowances', 'True', 4),
('Rpt_ReinvestmentAllowanceSummary', 'Reinvestment Allowance (Not Recognized as Deferred Tax Assets) Summary', 'RptAllowances', 'True', 5),
('Rpt_ReinvestmentAllowanceDeductibleSummary', 'Reinvestment Allowance (Recognized as Deferred Tax Assets) Summary', 'RptAllowances', 'True', 6),

('Rpt_DeferredTaxationSum', 'Deferred Taxation movement summary', 'RptDeferredTax', 'True', 1),
('Rpt_TaxationSummary', 'Deferred Taxation summary  (Summary)', 'RptDeferredTax', 'True', 2),
('Rpt_EquityMovementDetailsSummary', 'Deferred Taxation movement (Excluding equity component)', 'RptDeferredTax', 'True', 3),
('Rpt_EquityMovement', 'Movement Equity Components', 'RptDeferredTax', 'True', 4),
('Rpt_DeferredIncome', 'Deferred Income (Temporary Difference)', 'RptDeferredTax', 'True', 5),
('Rpt_NonDeductibleExpensesTD', 'Non-Deductible Expenses (Temporary Difference)', 'RptDeferredTax', 'True', 6),
('Rpt_ExpendituresUnrealisedGain', 'Deferred Expenditure/Unrealized Gains (Temporary Difference)', 'RptDeferredTax', 'True', 7),

('T_Import', 'Imports', 'Tools', 'True', 1),
('T_Export', 'Export', 'Tools', 'True', 2),
('T_ErrorReport', 'Error Report', 'Tools', 'True', 3),
('T_GenerateTemplate', 'Generate Template', 'Tools', 'True', 4),
('T_YearEnd', 'Year End Process', 'Tools', 'True', 5);

-- ---------------------------------------------------------------------------------------------
-- First login: LoginId 1 and 2 and group Id 1 and 2 are the reserved built-in ones
-- (clsUser.vb, clsUserGroup.vb, clsImport.vb AssignUserGroup).
-- Login admin / admin (group System admin), login supervisor / supervisor (group Admin).
-- ---------------------------------------------------------------------------------------------

INSERT INTO M_UserGroup (Id, GroupName, Description) VALUES
(1, 'System admin', 'System Administrator'),
(2, 'Admin', 'Administrator');

INSERT INTO M_User (LoginId, UserLogin, UserName, UserPassword, GroupId) VALUES
(1, 'admin', 'System Administrator', 'admin', 1),
(2, 'supervisor', 'Administrator', 'supervisor', 2);

-- Rights template copied for every new group (clsUserGroup.vb, clsUserUtilitySub.vb read
-- GroupId 1, CompanyId 1): every code the menu opens, all rights. They are also the rights of
-- group 1 in the first company made, whose CompanyID is 1.
INSERT INTO M_GroupAccess (GroupId, MenuCode, Ga_New, Ga_Save, Ga_Delete, Ga_View, CompanyId, FiscalYear)
SELECT DISTINCT 1, Code, 1, 1, 1, 1, '1', NULL FROM M_Menu WHERE Form = 'True' ORDER BY Code;

-- ---------------------------------------------------------------------------------------------
-- System settings: no limit on concurrent logins (Fin_Network 0), database version 1.1.
-- ---------------------------------------------------------------------------------------------

INSERT INTO M_SystemSetting (Fin_Network, Fin_Version) VALUES (0, '1.1');

-- ---------------------------------------------------------------------------------------------
-- Lookup lists. ParameterID is unique across all types (several queries join on it alone).
-- ---------------------------------------------------------------------------------------------

INSERT INTO M_SystemParameter (ParameterType, ParameterID, Description) VALUES
('TRANSTYPE', 'YEAR', 'Yearly'),
('TRANSTYPE', 'MONTH', 'Monthly'),
('AUDITTEAM', 'PARTNER', 'Partner'),
('AUDITTEAM', 'MANAGER', 'Manager'),
('AUDITTEAM', 'SENIOR', 'Senior'),
('AUDITTEAM', 'JUNIOR', 'Junior'),
('FINANCINGTYPE', 'FINTYPE1', 'Hire Purchase'),
('FINANCINGTYPE', 'FINTYPE2', 'Cash Purchase'),
('FINANCINGTYPE', 'FINTYPE3', 'Finance Lease'),
('PAYMENTTYPE', 'LEASERENTAL', 'Lease Rental'),
('PAYMENTTYPE', 'DISPOSAL', 'Disposal'),
('GROUPRELIEF', 'SURRENDER', 'Surrender'),
('GROUPRELIEF', 'CLAIM', 'Claim'),
('INCOMECOM', 'REVALUATION', 'Revaluation Surplus'),
('INCOMECOM', 'FAIRVALUE', 'Fair Value Reserve'),
('INCOMECOM', 'OTHERCOMPONENT', 'Other Equity Component'),
('EXPENDITURETYPE', 'QUALIFYING', 'Qualifying'),
('EXPENDITURETYPE', 'NONQUALIFYING', 'Non-Qualifying');

-- ---------------------------------------------------------------------------------------------
-- Others Listing Report (Rpt_Others, clsReport.Tree.vb): Sys_Report_Main rows with no Parent are
-- the folders of the report tree, the rows under them the reports. ReportName is the layout and
-- ParameterSelect the procedure run. Each Sys_Report_Detail row of a report is one list on the
-- screen: ParameterID names the procedure parameter, ParameterDesc is its label (the labels pick
-- how Rpt_Others.vb filters the list: Company Name and the Position and MainCategory ranges, a
-- ParameterName of GroupType, any other label by company and working year), ParameterSelect and
-- ParameterGroupBy are the list query, value first and text second.
-- ---------------------------------------------------------------------------------------------

INSERT INTO Sys_Report_Main (ReportID, Description, ReportName, ParameterSelect, Parent, SortSeq) VALUES
('LISTING', 'Master File Listings', NULL, NULL, NULL, 1),
('AUDITTEAM', 'Audit Team Listing', 'Rpt_AuditTeamListing.rdlc', 'Rpt_AuditTeamListing', 'LISTING', 1),
('SUBCATEGORY', 'Sub Category Listing', 'Rpt_SubCategoryListing.rdlc', 'Rpt_SubCategoryListing', 'LISTING', 2),
('ITEMDESC', 'Item Description Listing', 'Rpt_ItemDescriptionListing.rdlc', 'Rpt_ItemDescriptionListing', 'LISTING', 3),
('CARATE', 'Rates of Capital Allowance Listing', 'Rpt_RateOfCapitalAllowanceListing.rdlc', 'Rpt_RateOfCapitalAllowanceListing', 'LISTING', 4);

INSERT INTO Sys_Report_Detail (ReportID, ParameterID, ParameterDesc, ParameterName, ParameterSelect, ParameterGroupBy) VALUES
('AUDITTEAM', 'CompanyID', 'Company Name', 'CompanyID', 'SELECT CompanyID, CompanyName FROM M_CompanyProfile', ''),
('AUDITTEAM', 'FromPosition', 'From Position', 'AuditorPosition', 'SELECT ParameterID, Description FROM M_SystemParameter WHERE ParameterType = ''AUDITTEAM''', 'ORDER BY ParameterID'),
('AUDITTEAM', 'ToPosition', 'To Position', 'AuditorPosition', 'SELECT ParameterID, Description FROM M_SystemParameter WHERE ParameterType = ''AUDITTEAM''', 'ORDER BY ParameterID'),
('SUBCATEGORY', 'CompanyID', 'Company Name', 'CompanyID', 'SELECT CompanyID, CompanyName FROM M_CompanyProfile', ''),
('SUBCATEGORY', 'FromCategory', 'From MainCategory', 'CategoryID', 'SELECT CategoryID, Description FROM M_MainCategory', 'ORDER BY CategoryID'),
('SUBCATEGORY', 'ToCategory', 'To MainCategory', 'CategoryID', 'SELECT CategoryID, Description FROM M_MainCategory', 'ORDER BY CategoryID'),
('ITEMDESC', 'CompanyID', 'Company Name', 'CompanyID', 'SELECT CompanyID, CompanyName FROM M_CompanyProfile', ''),
('ITEMDESC', 'GroupType', 'Schedule', 'GroupType', 'SELECT A.GroupType, A.GroupType FROM M_AccCode A', 'GROUP BY A.GroupType ORDER BY A.GroupType'),
('CARATE', 'CompanyID', 'Company Name', 'CompanyID', 'SELECT CompanyID, CompanyName FROM M_CompanyProfile', ''),
('CARATE', 'FiscalYear', 'Fiscal Year', 'FiscalYear', 'SELECT FiscalYear, FiscalYear FROM M_Year', '');

-- ---------------------------------------------------------------------------------------------
-- Company tables in the order an import fills them (Fin_UpdateSeq: masters before details) and
-- deletes them (Fin_DeleteSeq: details first). Fin_Identity 1 = the table has an identity key
-- whose exported values are inserted as they are (clsImport.vb). M_CompanyProfile is listed so
-- an import takes the company profile from the file. The access-rights tables are not listed.
-- ---------------------------------------------------------------------------------------------

INSERT INTO M_TableSequence (Fin_TableName, Fin_Identity, Fin_UpdateSeq, Fin_DeleteSeq) VALUES
('M_CompanyProfile', 0, '1', '42'),
('M_Year', 0, '2', '41'),
('M_Quater', 0, '3', '40'),
('M_Period', 0, '4', '39'),
('M_AuditTeam', 0, '5', '38'),
('M_ReportReferenceNo', 0, '6', '37'),
('M_TaxRate', 0, '7', '36'),
('M_RateOfCapitalAllowance', 0, '8', '35'),
('M_MainCategory', 0, '9', '34'),
('M_SubCategory', 0, '10', '33'),
('M_AccCode', 1, '11', '32'),
('M_QualifyingAndNon_Main', 0, '12', '31'),
('M_QualifyingAndNon_Details', 0, '13', '30'),
('M_FinanceLeaseCreditor', 0, '14', '29'),
('Trx_GeneralValue', 0, '15', '28'),
('Trx_UnderOverProvision', 1, '16', '27'),
('Trx_TaxWrittenDown', 0, '17', '26'),
('Trx_CapitalAllowanceSummary', 0, '18', '25'),
('Trx_CapitalAllowance_Main', 0, '19', '24'),
('Trx_CapitalAllowance_Detail', 0, '20', '23'),
('Trx_CapitalAllowance_SubDetail', 0, '21', '22'),
('Trx_BalanceAllowanceCharges_Main', 1, '22', '21'),
('Trx_BalanceAllowanceCharges_Details', 0, '23', '20'),
('Trx_FinanceLeaseRepayment_Main', 0, '24', '19'),
('Trx_FinanceLeaseRepayment_Details', 0, '25', '18'),
('Trx_DeferredIncomeTD', 0, '26', '17'),
('Trx_DoubleDeductNonTaxPD', 0, '27', '16'),
('Trx_ExpendituresUnrealizedGain', 0, '28', '15'),
('Trx_NonBusinessIncome', 0, '29', '14'),
('Trx_NonDeductableExpensesPD', 0, '30', '13'),
('Trx_NonDeductableExpensesTD', 0, '31', '12'),
('Trx_IndustrialAdjustmentAllowance', 0, '32', '11'),
('Trx_IndustrialAdjustmentAllowance_Deductible', 0, '33', '10'),
('Trx_InvestmentTaxAllowance', 0, '34', '9'),
('Trx_InvestmentTaxAllowance_Deductible', 0, '35', '8'),
('Trx_ReinvestmentAllowance', 0, '36', '7'),
('Trx_ReinvestmentAllowance_Deductible', 0, '37', '6'),
('Trx_Sec108TaxCredit', 0, '38', '5'),
('Trx_DefferedTaxAssets', 0, '39', '4'),
('Trx_EquityComponents_Main', 0, '40', '3'),
('Trx_EquityComponents_Details', 0, '41', '2'),
('Trx_GroupRelief', 0, '42', '1');
