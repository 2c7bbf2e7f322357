-- Database schema and seed data for the tax-form application (SQLite, System.Data.SQLite).
-- Creates the payer/recipient, lookup, settings and per-form tables, the report views and the seed rows.
-- Run once on an empty database: sqlite3 TaxSoftware.db < TaxSoftware.sql

BEGIN TRANSACTION;

CREATE TABLE BusinessEntity (
    Id                     INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    EntityName1            VARCHAR(100),
    EntityName2            VARCHAR(100),
    CompOfficeCode         VARCHAR(20),
    TaxId                  VARCHAR(200),
    AddressStreetLine1     VARCHAR(100),
    AddressStreetLine2     VARCHAR(100),
    AddressCity            VARCHAR(50),
    AddressStateOrProvince VARCHAR(50),
    AddressCountryCode     VARCHAR(2),
    AddressPostalCode      VARCHAR(20),
    Phone                  VARCHAR(20),
    Fax                    VARCHAR(20),
    Email                  VARCHAR(100),
    PersNameFirst          VARCHAR(50),
    PersNameLast           VARCHAR(50),
    PersNameMiddle         VARCHAR(50),
    PersNameSuffix         VARCHAR(10),
    IsTaxIdSSN             BIT DEFAULT 0,
    CompContactName        VARCHAR(100),
    CompContactEmail       VARCHAR(100),
    CompKindOfPayer        VARCHAR(50),
    CompKindOfEmployer     VARCHAR(50),
    IsDeleted              BIT DEFAULT 0
);

CREATE TABLE Filer (
    Id            INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    FilerEntityId INT
);

CREATE TABLE Recipient (
    Id                INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientEntityId INT,
    FilerId           INT,
    ClientId          INT
);

CREATE TABLE lkupCountry (
    Code VARCHAR(2)  PRIMARY KEY NOT NULL,
    Name VARCHAR(100) NOT NULL
);

CREATE TABLE lkupState (
    StateOrProvinceCode VARCHAR(2)  PRIMARY KEY NOT NULL,
    Name                VARCHAR(50) NOT NULL
);

CREATE TABLE FilerStateId (
    Id        INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    FilerId   INT,
    StateCode VARCHAR(2),
    StateId   VARCHAR(30)
);

CREATE TABLE Setting (
    Id                         INTEGER       PRIMARY KEY NOT NULL,
    SoftwareId                 INT,
    SoftwareTitle              VARCHAR (50)  COLLATE NOCASE,
    PriorVersion_DirectoryName VARCHAR (300) COLLATE NOCASE,
    Status                     VARCHAR (20)  COLLATE NOCASE,
    TitleVersion               VARCHAR (10)  COLLATE NOCASE);

CREATE TABLE Preparer (
    Id                INTEGER       PRIMARY KEY AUTOINCREMENT NOT NULL,
    PreparerEntityId  INT,
    ProductKey        VARCHAR (14)  NOT NULL COLLATE NOCASE,
    SoftwareTitle     VARCHAR (50)  COLLATE NOCASE,
    ProductName       VARCHAR (4)   COLLATE NOCASE,
    PreparerFirstName VARCHAR (50)  COLLATE NOCASE,
    PreparerLastName  VARCHAR (50)  COLLATE NOCASE,
    PreparerName2     VARCHAR (50)  COLLATE NOCASE,
    PreparerAddress1  VARCHAR (50)  COLLATE NOCASE,
    PreparerAddress2  VARCHAR (50)  COLLATE NOCASE,
    PreparerCity      VARCHAR (50)  COLLATE NOCASE,
    PreparerState     VARCHAR (2)   COLLATE NOCASE,
    PreparerZipCode   VARCHAR (10)  COLLATE NOCASE,
    PreparerPhone     VARCHAR (15)  COLLATE NOCASE,
    PreparerPhoneExt  VARCHAR (10)  COLLATE NOCASE,
    PreparerFax       VARCHAR (15)  COLLATE NOCASE,
    PreparerEmail     VARCHAR (50)  COLLATE NOCASE,
    UserId            VARCHAR (40)  COLLATE NOCASE,
    PartnerWebsite    VARCHAR (200) COLLATE NOCASE,
    IsAccountCreated  BIT,
    hasTutorials      BIT,
    IsEfileGuide      BIT,
    IsTestPrint       BIT,
    showEFileMessage  BIT,
    isCorrectMessage  BIT,
    IsEfilePromoted   BIT,
    IsRegistered      BIT,
    InstallGuid       VARCHAR (50)  COLLATE NOCASE,
    IsUsed            BIT,
    ErrorLink         VARCHAR (200) COLLATE NOCASE,
    IsEfilePopUp      BIT,
    OptionToEfile     VARCHAR (10)  COLLATE NOCASE);

-- IsAvailableQA NCHAR(3) DEFAULT 'No' is left out on purpose: the first start's update adds it with ALTER TABLE.
CREATE TABLE SoftwareProductKey (
    Id            INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    CodeNumber    VARCHAR(14),
    PartnerName   VARCHAR(100),
    PartnerSite   VARCHAR(200),
    SoftwareTitle VARCHAR(10)
);

CREATE TABLE FilingDeadlines (
    Id               INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    FormType         VARCHAR(20),
    RecipientCopy    VARCHAR(30),
    PaperFiling      VARCHAR(30),
    ElectronicFiling VARCHAR(30),
    SoftwareVersion  VARCHAR(5)
);

CREATE TABLE TopDomainList (
    Id        INTEGER      PRIMARY KEY AUTOINCREMENT NOT NULL,
    Domain    VARCHAR (25),
    Other     VARCHAR (20));

CREATE TABLE IrsFormDataW2g (
    Id                INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId       INT,
    FilerId           INT,
    ClientId          INT,
    AccountNumber     VARCHAR(40),
    ControlId         VARCHAR(20),
    AmtWagerWinnings  DECIMAL(12,2),
    DateWon           DATETIME,
    WagerType         VARCHAR(30),
    AmtFederalTax     DECIMAL(12,2),
    TransactionName   VARCHAR(30),
    RaceName          VARCHAR(50),
    AmtReportWinnings DECIMAL(12,2),
    CashierNumber     VARCHAR(20),
    WindowNumber      VARCHAR(20),
    FirstId           VARCHAR(30),
    SecondId          VARCHAR(30),
    StateName         VARCHAR(2),
    StateId1          VARCHAR(30),
    StateWinnings     DECIMAL(12,2),
    StateTaxWithheld  DECIMAL(12,2),
    LocalWinnings     DECIMAL(12,2),
    LocalTaxWithheld  DECIMAL(12,2),
    LocalName         VARCHAR(30),
    IsVoid            BIT DEFAULT 0,
    IsCorrected       BIT DEFAULT 0,
    IsFinished        BIT DEFAULT 0,
    IsEFile           BIT DEFAULT 0,
    IsPrinted         BIT DEFAULT 0,
    IsPrintedCopyB    BIT DEFAULT 0,
    IsEfiled          BIT DEFAULT 0,
    IsExported        BIT DEFAULT 0,
    IsDirectFiled     BIT DEFAULT 0,
    DateModified      DATETIME
);

CREATE TABLE IrsFormData1097BTC (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1098 (
    Id                  INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId         INT,
    FilerId             INT,
    ClientId            INT,
    AccountNumber       VARCHAR(40),
    ControlId           VARCHAR(20),
    AmtMortgageInterest DECIMAL(12,2),
    AmtOutstanding      DECIMAL(12,2),
    OriginationDate     DATETIME,
    AmtOverPaid         DECIMAL(12,2),
    AmtInsurance        DECIMAL(12,2),
    AmtPointPaid        DECIMAL(12,2),
    IsSameAddress       BIT,
    PropertyAddress1    VARCHAR(50),
    PropertyAddress2    VARCHAR(50),
    PropertyAddress3    VARCHAR(50),
    PropertyDesc1       VARCHAR(50),
    PropertyDesc2       VARCHAR(50),
    PropertyDesc3       VARCHAR(50),
    PropertyDesc4       VARCHAR(50),
    NumberOfMortgage    INT,
    Other1              VARCHAR(50),
    Other2              VARCHAR(50),
    AcquisitionDate     DATETIME,
    IsVoid              BIT DEFAULT 0,
    IsCorrected         BIT DEFAULT 0,
    IsFinished          BIT DEFAULT 0,
    IsEFile             BIT DEFAULT 0,
    IsPrinted           BIT DEFAULT 0,
    IsPrintedCopyB      BIT DEFAULT 0,
    IsEfiled            BIT DEFAULT 0,
    IsExported          BIT DEFAULT 0,
    IsDirectFiled       BIT DEFAULT 0,
    DateModified        DATETIME
);

CREATE TABLE IrsFormData1098C (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1098E (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1098F (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1098Q (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1098t (
    Id                 INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId        INT,
    FilerId            INT,
    ClientId           INT,
    AccountNumber      VARCHAR(40),
    ControlId          VARCHAR(20),
    IsSolicitedTIN     BIT,
    ServiceProvider    VARCHAR(30),
    AmtTuition         DECIMAL(12,2),
    AmtRelatedExpenses DECIMAL(12,2),
    IsReportMethod     BIT,
    AmtAdjustments     DECIMAL(12,2),
    AmtGrants          DECIMAL(12,2),
    AmtAdjustPriorYear DECIMAL(12,2),
    IsAcademicPeriod   BIT,
    IsHalfTime         BIT,
    IsGraduate         BIT,
    AmtRefund          DECIMAL(12,2),
    IsVoid             BIT DEFAULT 0,
    IsCorrected        BIT DEFAULT 0,
    IsFinished         BIT DEFAULT 0,
    IsEFile            BIT DEFAULT 0,
    IsPrinted          BIT DEFAULT 0,
    IsPrintedCopyB     BIT DEFAULT 0,
    IsEfiled           BIT DEFAULT 0,
    IsExported         BIT DEFAULT 0,
    IsDirectFiled      BIT DEFAULT 0,
    DateModified       DATETIME
);

CREATE TABLE IrsFormData1099A (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1099b (
    Id                       INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId              INT,
    FilerId                  INT,
    ClientId                 INT,
    AccountNumber            VARCHAR(40),
    ControlId                VARCHAR(20),
    IsFATCA                  BIT,
    IsSecondTaxIdNoted       BIT,
    CUSIP                    VARCHAR(20),
    FORM8949Code             VARCHAR(2),
    FORM8949CodeDescription  VARCHAR(100),
    PropertyDescription      VARCHAR(100),
    DateAcquired             DATETIME,
    DateSold                 DATETIME,
    AmtProceeds              DECIMAL(12,2),
    AmtCost                  DECIMAL(12,2),
    AmtMarketDiscount        DECIMAL(12,2),
    AmtWashSales             DECIMAL(12,2),
    IsShortTerm              BIT,
    IsLongTerm               BIT,
    IsOrdinary               BIT,
    IsIrsReported            BIT,
    AmtFederalTax            DECIMAL(12,2),
    IsNoncovered             BIT,
    IsGrossProceeds          BIT,
    IsNetProceeds            BIT,
    IsLossNotAllowed         BIT,
    AmtCurrentClosedContract DECIMAL(12,2),
    AmtPriorOpenContract     DECIMAL(12,2),
    AmtCurrentOpenContract   DECIMAL(12,2),
    AmtAggregateProfit       DECIMAL(12,2),
    IsCollectibles           BIT,
    IsQOF                    BIT,
    AmtBartering             DECIMAL(12,2),
    State1                   VARCHAR(2),
    State2                   VARCHAR(2),
    StateIdNo1               VARCHAR(30),
    StateIdNo2               VARCHAR(30),
    StateTaxWithheld1        DECIMAL(12,2),
    StateTaxWithheld2        DECIMAL(12,2),
    IsVoid                   BIT DEFAULT 0,
    IsCorrected              BIT DEFAULT 0,
    IsFinished               BIT DEFAULT 0,
    IsEFile                  BIT DEFAULT 0,
    IsPrinted                BIT DEFAULT 0,
    IsPrintedCopyB           BIT DEFAULT 0,
    IsEfiled                 BIT DEFAULT 0,
    IsExported               BIT DEFAULT 0,
    IsDirectFiled            BIT DEFAULT 0,
    DateModified             DATETIME
);

CREATE TABLE IrsFormData1099c (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    EventDate      DATETIME,
    AmtDebt        DECIMAL(12,2),
    AmtInterest    DECIMAL(12,2),
    Description1   VARCHAR(50),
    Description2   VARCHAR(50),
    IsLiable       BIT,
    EventCode      VARCHAR(1),
    AmtFairMarket  DECIMAL(12,2),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1099Cap (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1099Div (
    Id                    INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId           INT,
    FilerId               INT,
    ClientId              INT,
    AccountNumber         VARCHAR(40),
    ControlId             VARCHAR(20),
    IsFATCA               BIT,
    IsSecondTaxIdNoted    BIT,
    AmtTotalDividends     DECIMAL(12,2),
    AmtQualifiedDividends DECIMAL(12,2),
    AmtTotalCapital       DECIMAL(12,2),
    AmtSec1250Gain        DECIMAL(12,2),
    AmtSec1202Gain        DECIMAL(12,2),
    AmtCollectibles       DECIMAL(12,2),
    AmtNonDividend        DECIMAL(12,2),
    AmtFederalTax         DECIMAL(12,2),
    AmtSection199A        DECIMAL(12,2),
    AmtExpenses           DECIMAL(12,2),
    AmtForeignTax         DECIMAL(12,2),
    CountryPossession     VARCHAR(50),
    AmtCashLiquidation    DECIMAL(12,2),
    AmtNonCashLiquidation DECIMAL(12,2),
    AmtExemptInterest     DECIMAL(12,2),
    AmtBondInterest       DECIMAL(12,2),
    State1                VARCHAR(2),
    State2                VARCHAR(2),
    StateIDNo1            VARCHAR(30),
    StateIDNo2            VARCHAR(30),
    StateTaxWithheld1     DECIMAL(12,2),
    StateTaxWithheld2     DECIMAL(12,2),
    IsVoid                BIT DEFAULT 0,
    IsCorrected           BIT DEFAULT 0,
    IsFinished            BIT DEFAULT 0,
    IsEFile               BIT DEFAULT 0,
    IsPrinted             BIT DEFAULT 0,
    IsPrintedCopyB        BIT DEFAULT 0,
    IsEfiled              BIT DEFAULT 0,
    IsExported            BIT DEFAULT 0,
    IsDirectFiled         BIT DEFAULT 0,
    DateModified          DATETIME,
    AmtSec897Ordinary     DECIMAL(12,2),
    AmtSec897Capital      DECIMAL(12,2)
);

CREATE TABLE IrsFormData1099G (
    Id                 INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId        INT,
    FilerId            INT,
    ClientId           INT,
    AccountNumber      VARCHAR(40),
    ControlId          VARCHAR(20),
    AmtUnemployment    DECIMAL(12,2),
    AmtStateRefunds    DECIMAL(12,2),
    Box2TaxYear        VARCHAR(4),
    AmtFederalTax      DECIMAL(12,2),
    AmtRTAA            DECIMAL(12,2),
    AmtGrants          DECIMAL(12,2),
    AmtAgriculture     DECIMAL(12,2),
    IsTradeIncome      BIT,
    IsSecondTaxIdNoted BIT,
    AmtMarketGain      DECIMAL(12,2),
    State1             VARCHAR(2),
    State2             VARCHAR(2),
    StateIDNo1         VARCHAR(30),
    StateIDNo2         VARCHAR(30),
    StateTaxWithheld1  DECIMAL(12,2),
    StateTaxWithheld2  DECIMAL(12,2),
    IsVoid             BIT DEFAULT 0,
    IsCorrected        BIT DEFAULT 0,
    IsFinished         BIT DEFAULT 0,
    IsEFile            BIT DEFAULT 0,
    IsPrinted          BIT DEFAULT 0,
    IsPrintedCopyB     BIT DEFAULT 0,
    IsEfiled           BIT DEFAULT 0,
    IsExported         BIT DEFAULT 0,
    IsDirectFiled      BIT DEFAULT 0,
    DateModified       DATETIME
);

CREATE TABLE IrsFormData1099Int (
    Id                     INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId            INT,
    FilerId                INT,
    ClientId               INT,
    AccountNumber          VARCHAR(40),
    ControlId              VARCHAR(20),
    IsFATCA                BIT,
    IsSecondTaxIdNoted     BIT,
    PayerRTN               VARCHAR(9),
    InterestIncome         DECIMAL(12,2),
    EarlyWithdrawal        DECIMAL(12,2),
    USSavingsAndTreas      DECIMAL(12,2),
    FederalIncome          DECIMAL(12,2),
    Investment             DECIMAL(12,2),
    ForeignTax             DECIMAL(12,2),
    ForeignOrUSpossession  VARCHAR(50),
    TaxExempt              DECIMAL(12,2),
    SpecifiedPrivate       DECIMAL(12,2),
    MarketDiscount         DECIMAL(12,2),
    BondPremium            DECIMAL(12,2),
    BondPremiumOnTreasury  DECIMAL(12,2),
    BondPremiumOnTaxExempt DECIMAL(12,2),
    TaxExemptAndCUSIPNo    VARCHAR(20),
    State1                 VARCHAR(2),
    State2                 VARCHAR(2),
    StateIDNo1             VARCHAR(30),
    StateIDNo2             VARCHAR(30),
    StateTaxWithheld1      DECIMAL(12,2),
    StateTaxWithheld2      DECIMAL(12,2),
    IsVoid                 BIT DEFAULT 0,
    IsCorrected            BIT DEFAULT 0,
    IsFinished             BIT DEFAULT 0,
    IsEFile                BIT DEFAULT 0,
    IsPrinted              BIT DEFAULT 0,
    IsPrintedCopyB         BIT DEFAULT 0,
    IsEfiled               BIT DEFAULT 0,
    IsExported             BIT DEFAULT 0,
    IsDirectFiled          BIT DEFAULT 0,
    DateModified           DATETIME
);

CREATE TABLE IrsFormData1099K (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1099LS (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1099Ltc (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1099Misc (
    Id                             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId                    INT,
    FilerId                        INT,
    ClientId                       INT,
    AccountNumber                  VARCHAR(40),
    ControlId                      VARCHAR(20),
    IsFATCA                        BIT,
    IsSecondTaxIdNoted             BIT,
    AmtRent                        DECIMAL(12,2),
    AmtRoyalties                   DECIMAL(12,2),
    AmtOtherIncome                 DECIMAL(12,2),
    AmtFederalIncomeTaxWithheld    DECIMAL(12,2),
    AmtFishingBoatProceeds         DECIMAL(12,2),
    AmtMedicalPayments             DECIMAL(12,2),
    AmtSubstitutePayInLieuDivOrInt DECIMAL(12,2),
    IsSoldResaleProducts5000Plus   BIT,
    AmtCropInsuranceProceeds       DECIMAL(12,2),
    AmtExcessGoldParachutePmt      DECIMAL(12,2),
    AmtGrossProceedsPaidAttorney   DECIMAL(12,2),
    AmtFishPurchased               DECIMAL(12,2),
    AmtSection409ADeferrals        DECIMAL(12,2),
    AmtSection409AIncome           DECIMAL(12,2),
    AmtTaxWithheldState01          DECIMAL(12,2),
    AmtTaxWithheldState02          DECIMAL(12,2),
    StateCode01                    VARCHAR(2),
    StateCode02                    VARCHAR(2),
    PayerStateCode01               VARCHAR(30),
    PayerStateCode02               VARCHAR(30),
    AmtIncomeState01               DECIMAL(12,2),
    AmtIncomeState02               DECIMAL(12,2),
    IsStateFiling1                 BIT,
    IsStateFiling2                 BIT,
    IsVoid                         BIT DEFAULT 0,
    IsCorrected                    BIT DEFAULT 0,
    IsFinished                     BIT DEFAULT 0,
    IsEFile                        BIT DEFAULT 0,
    IsPrinted                      BIT DEFAULT 0,
    IsPrintedCopyB                 BIT DEFAULT 0,
    IsEfiled                       BIT DEFAULT 0,
    IsExported                     BIT DEFAULT 0,
    IsDirectFiled                  BIT DEFAULT 0,
    DateModified                   DATETIME
);

CREATE TABLE IrsFormData1099Nec (
    Id                           INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId                  INT,
    FilerId                      INT,
    ClientId                     INT,
    AccountNumber                VARCHAR(40),
    ControlId                    VARCHAR(20),
    IsSecondTaxIdNoted           BIT,
    AmtNonECompensation          DECIMAL(12,2),
    AmtFederalIncomeTaxWithheld  DECIMAL(12,2),
    IsSoldResaleProducts5000Plus BIT,
    AmtTaxWithheldState01        DECIMAL(12,2),
    AmtTaxWithheldState02        DECIMAL(12,2),
    StateCode01                  VARCHAR(2),
    StateCode02                  VARCHAR(2),
    PayerStateCode01             VARCHAR(30),
    PayerStateCode02             VARCHAR(30),
    AmtIncomeState01             DECIMAL(12,2),
    AmtIncomeState02             DECIMAL(12,2),
    IsStateFiling1               BIT,
    IsStateFiling2               BIT,
    IsVoid                       BIT DEFAULT 0,
    IsCorrected                  BIT DEFAULT 0,
    IsFinished                   BIT DEFAULT 0,
    IsEFile                      BIT DEFAULT 0,
    IsPrinted                    BIT DEFAULT 0,
    IsPrintedCopyB               BIT DEFAULT 0,
    IsEfiled                     BIT DEFAULT 0,
    IsExported                   BIT DEFAULT 0,
    IsDirectFiled                BIT DEFAULT 0,
    DateModified                 DATETIME
);

CREATE TABLE IrsFormData1099Oid (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1099Patr (
    Id                   INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId          INT,
    FilerId              INT,
    ClientId             INT,
    AccountNumber        VARCHAR(40),
    ControlId            VARCHAR(20),
    IsCoop               BIT,
    IsSecondTaxIdNoticed BIT,
    AmtPatronage         DECIMAL(12,2),
    AmtNonPatronage      DECIMAL(12,2),
    AmtPerUnit           DECIMAL(12,2),
    AmtFederalTax        DECIMAL(12,2),
    AmtRedemption        DECIMAL(12,2),
    AmtDomestic          DECIMAL(12,2),
    AmtInvestment        DECIMAL(12,2),
    AmtWorkCredit        DECIMAL(12,2),
    AmtOtherCredits      DECIMAL(12,2),
    OtherCredits         VARCHAR(50),
    AmtQualifiedPayment  DECIMAL(12,2),
    AmtAdjustment        DECIMAL(12,2),
    AmtNonqualified      DECIMAL(12,2),
    IsVoid               BIT DEFAULT 0,
    IsCorrected          BIT DEFAULT 0,
    IsFinished           BIT DEFAULT 0,
    IsEFile              BIT DEFAULT 0,
    IsPrinted            BIT DEFAULT 0,
    IsPrintedCopyB       BIT DEFAULT 0,
    IsEfiled             BIT DEFAULT 0,
    IsExported           BIT DEFAULT 0,
    IsDirectFiled        BIT DEFAULT 0,
    DateModified         DATETIME
);

CREATE TABLE IrsFormData1099Q (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1099QA (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1099R (
    Id                   INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId          INT,
    FilerId              INT,
    ClientId             INT,
    AccountNumber        VARCHAR(40),
    ControlId            VARCHAR(20),
    AmtGrossDistribution DECIMAL(12,2),
    AmtTaxable           DECIMAL(12,2),
    IsNotDetermined      BIT,
    IsTotalDistribution  BIT,
    AmtCapitalGain       DECIMAL(12,2),
    AmtFederalTax        DECIMAL(12,2),
    AmtTotalContribution DECIMAL(12,2),
    AmtSecurities        DECIMAL(12,2),
    DistributionCode     VARCHAR(2),
    IsIRASEPSIMPLE       BIT,
    AmtOther             DECIMAL(12,2),
    PercentOther         VARCHAR(10),
    YourPercentage       VARCHAR(10),
    AmtToIRR             DECIMAL(12,2),
    FirstYearOfRoth      VARCHAR(4),
    IsFATCA              BIT,
    PaymentDate          DATETIME,
    AmtInsurance         DECIMAL(12,2),
    State1               VARCHAR(2),
    State2               VARCHAR(2),
    StateIDNo1           VARCHAR(30),
    StateIDNo2           VARCHAR(30),
    StateTaxWithheld1    DECIMAL(12,2),
    StateTaxWithheld2    DECIMAL(12,2),
    StateDistribution1   DECIMAL(12,2),
    StateDistribution2   DECIMAL(12,2),
    Local1               VARCHAR(30),
    Local2               VARCHAR(30),
    LocalTaxWithheld1    DECIMAL(12,2),
    LocalTaxWithheld2    DECIMAL(12,2),
    LocalDistribution1   DECIMAL(12,2),
    LocalDistribution2   DECIMAL(12,2),
    IsVoid               BIT DEFAULT 0,
    IsCorrected          BIT DEFAULT 0,
    IsFinished           BIT DEFAULT 0,
    IsEFile              BIT DEFAULT 0,
    IsPrinted            BIT DEFAULT 0,
    IsPrintedCopyB       BIT DEFAULT 0,
    IsEfiled             BIT DEFAULT 0,
    IsExported           BIT DEFAULT 0,
    IsDirectFiled        BIT DEFAULT 0,
    DateModified         DATETIME
);

CREATE TABLE IrsFormData1099S (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1099Sa (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1099SB (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData3921 (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData3922 (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData5498 (
    Id                   INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId          INT,
    FilerId              INT,
    ClientId             INT,
    AccountNumber        VARCHAR(40),
    ControlId            VARCHAR(20),
    AmtIraContributions  DECIMAL(12,2),
    AmtRollover          DECIMAL(12,2),
    AmtRothIraConversion DECIMAL(12,2),
    AmtRecharacterized   DECIMAL(12,2),
    AmtFairMarket        DECIMAL(12,2),
    AmtLifeInsurance     DECIMAL(12,2),
    IsIRA                BIT,
    IsSEP                BIT,
    IsSIMPLE             BIT,
    IsRothIRA            BIT,
    AmtSEP               DECIMAL(12,2),
    AmtSIMPLE            DECIMAL(12,2),
    AmtRothIRA           DECIMAL(12,2),
    IsRMD                BIT,
    DateRMD              DATETIME,
    AmtRMD               DECIMAL(12,2),
    AmtPostponed         DECIMAL(12,2),
    YearPostponed        VARCHAR(4),
    CodePostponed        VARCHAR(10),
    AmtRepayments        DECIMAL(12,2),
    CodeRepayments       VARCHAR(10),
    AmtAssetFairMarket   DECIMAL(12,2),
    CodeAsset            VARCHAR(10),
    IsVoid               BIT DEFAULT 0,
    IsCorrected          BIT DEFAULT 0,
    IsFinished           BIT DEFAULT 0,
    IsEFile              BIT DEFAULT 0,
    IsPrinted            BIT DEFAULT 0,
    IsPrintedCopyB       BIT DEFAULT 0,
    IsEfiled             BIT DEFAULT 0,
    IsExported           BIT DEFAULT 0,
    IsDirectFiled        BIT DEFAULT 0,
    DateModified         DATETIME
);

CREATE TABLE IrsFormData5498Esa (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData5498QA (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData5498Sa (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormDataW2 (
    Id                       INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId              INT,
    FilerId                  INT,
    ClientId                 INT,
    AccountNumber            VARCHAR(40),
    ControlId                VARCHAR(20),
    ControlNo                VARCHAR(20),
    AmtWages                 DECIMAL(12,2),
    AmtFedIncomeTWH          DECIMAL(12,2),
    AmtSSWages               DECIMAL(12,2),
    AmtSSTWH                 DECIMAL(12,2),
    AmtMedicareWagesTips     DECIMAL(12,2),
    AmtMedicareTWH           DECIMAL(12,2),
    AmtSSTips                DECIMAL(12,2),
    AmtAllocatedTips         DECIMAL(12,2),
    VerificationCode         VARCHAR(20),
    AmtDependentCareBenefits DECIMAL(12,2),
    AmtNonqualifiedPlans     DECIMAL(12,2),
    CodeA                    VARCHAR(2),
    AmtA                     DECIMAL(12,2),
    CodeB                    VARCHAR(2),
    AmtB                     DECIMAL(12,2),
    CodeC                    VARCHAR(2),
    AmtC                     DECIMAL(12,2),
    CodeD                    VARCHAR(2),
    AmtD                     DECIMAL(12,2),
    IsStatutoryEmployee      BIT,
    IsRetirementPlan         BIT,
    IsThirdPartySickPay      BIT,
    OtherLine1               VARCHAR(30),
    OtherAmtLine1            DECIMAL(12,2),
    OtherLine2               VARCHAR(30),
    OtherAmtLine2            DECIMAL(12,2),
    OtherLine3               VARCHAR(30),
    OtherAmtLine3            DECIMAL(12,2),
    StateCode1               VARCHAR(2),
    StateId1                 VARCHAR(30),
    AmtStateWages1           DECIMAL(12,2),
    AmtStateIncome1          DECIMAL(12,2),
    AmtLocalWages1           DECIMAL(12,2),
    AmtLocalIncome1          DECIMAL(12,2),
    LocalityName1            VARCHAR(30),
    IsStateFiling1           BIT,
    StateCode2               VARCHAR(2),
    StateId2                 VARCHAR(30),
    AmtStateWages2           DECIMAL(12,2),
    AmtStateIncome2          DECIMAL(12,2),
    AmtLocalWages2           DECIMAL(12,2),
    AmtLocalIncome2          DECIMAL(12,2),
    LocalityName2            VARCHAR(30),
    IsStateFiling2           BIT,
    IsVoid                   BIT DEFAULT 0,
    IsCorrected              BIT DEFAULT 0,
    IsFinished               BIT DEFAULT 0,
    IsEFile                  BIT DEFAULT 0,
    IsPrinted                BIT DEFAULT 0,
    IsPrintedCopyB           BIT DEFAULT 0,
    IsEfiled                 BIT DEFAULT 0,
    IsExported               BIT DEFAULT 0,
    IsDirectFiled            BIT DEFAULT 0,
    DateModified             DATETIME
);

CREATE TABLE IrsFormDataW3 (
    Id                       INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId              INT,
    FilerId                  INT,
    ClientId                 INT,
    AccountNumber            VARCHAR(40),
    ControlId                VARCHAR(20),
    ControlNo                VARCHAR(20),
    W2Num                    INT,
    Establishment            VARCHAR(20),
    OtherEIN                 VARCHAR(200),
    IsSickPay                BIT,
    ThirdPartySickPay        DECIMAL(12,2),
    AmtThirdPartyIncomeTax   DECIMAL(12,2),
    SumWages                 DECIMAL(12,2),
    SumFedIncomeTWH          DECIMAL(12,2),
    SumSSWages               DECIMAL(12,2),
    SumSSTWH                 DECIMAL(12,2),
    SumMedicareWagesTips     DECIMAL(12,2),
    SumMedicareTWH           DECIMAL(12,2),
    SumSSTips                DECIMAL(12,2),
    SumAllocatedTips         DECIMAL(12,2),
    SumDependentCareBenefits DECIMAL(12,2),
    SumNonqualifiedPlans     DECIMAL(12,2),
    SumDeferred              DECIMAL(12,2),
    IsVoid                   BIT DEFAULT 0,
    IsCorrected              BIT DEFAULT 0,
    IsFinished               BIT DEFAULT 0,
    IsEFile                  BIT DEFAULT 0,
    IsPrinted                BIT DEFAULT 0,
    IsPrintedCopyB           BIT DEFAULT 0,
    IsEfiled                 BIT DEFAULT 0,
    IsExported               BIT DEFAULT 0,
    IsDirectFiled            BIT DEFAULT 0,
    DateModified             DATETIME
);

CREATE TABLE IrsFormData1096 (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME,
    FormType       VARCHAR(40),
    TotalForms     INT,
    AmtFederalTax  DECIMAL(12,2),
    AmtTotal       DECIMAL(12,2)
);

CREATE TABLE IrsFormData1094C (
    Id                           INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId                  INT,
    FilerId                      INT,
    ClientId                     INT,
    AccountNumber                VARCHAR(40),
    ControlId                    VARCHAR(20),
    FilerContactFirstName        VARCHAR(50),
    FilerContactMI               VARCHAR(1),
    FilerContactLastName         VARCHAR(50),
    FilerContactSuffix           VARCHAR(10),
    ContactTitle                 VARCHAR(50),
    ProviderName                 VARCHAR(100),
    ProviderEin                  VARCHAR(200),
    ProviderStreet               VARCHAR(100),
    ProviderCity                 VARCHAR(50),
    ProviderState                VARCHAR(2),
    ProviderPostal               VARCHAR(20),
    ProviderPhone                VARCHAR(15),
    ProviderContactFirstName     VARCHAR(50),
    ProviderContactMI            VARCHAR(1),
    ProviderContactLastName      VARCHAR(50),
    ProviderContactSuffix        VARCHAR(10),
    IsAuthoritative              BIT,
    TotalFormForALE              INT,
    IsMemberALEgroup             BIT,
    IsQualifyingOffer            BIT,
    Is98percent                  BIT,
    P3AllMonthsEssentialOffer    BIT,
    P3AllMonthsALEmemberCount    INT,
    P3AllMonthsSection4980hCount INT,
    P3AllMonthsAggregatedGroup   BIT,
    P3JanEssentialOffer          BIT,
    P3JanALEmemberCount          INT,
    P3JanSection4980hCount       INT,
    P3JanAggregatedGroup         BIT,
    P3FebEssentialOffer          BIT,
    P3FebALEmemberCount          INT,
    P3FebSection4980hCount       INT,
    P3FebAggregatedGroup         BIT,
    P3MarEssentialOffer          BIT,
    P3MarALEmemberCount          INT,
    P3MarSection4980hCount       INT,
    P3MarAggregatedGroup         BIT,
    P3AprilEssentialOffer        BIT,
    P3AprilALEmemberCount        INT,
    P3AprilSection4980hCount     INT,
    P3AprilAggregatedGroup       BIT,
    P3MayEssentialOffer          BIT,
    P3MayALEmemberCount          INT,
    P3MaySection4980hCount       INT,
    P3MayAggregatedGroup         BIT,
    P3JuneEssentialOffer         BIT,
    P3JuneALEmemberCount         INT,
    P3JuneSection4980hCount      INT,
    P3JuneAggregatedGroup        BIT,
    P3JulyEssentialOffer         BIT,
    P3JulyALEmemberCount         INT,
    P3JulySection4980hCount      INT,
    P3JulyAggregatedGroup        BIT,
    P3AugEssentialOffer          BIT,
    P3AugALEmemberCount          INT,
    P3AugSection4980hCount       INT,
    P3AugAggregatedGroup         BIT,
    P3SepEssentialOffer          BIT,
    P3SepALEmemberCount          INT,
    P3SepSection4980hCount       INT,
    P3SepAggregatedGroup         BIT,
    P3OctEssentialOffer          BIT,
    P3OctALEmemberCount          INT,
    P3OctSection4980hCount       INT,
    P3OctAggregatedGroup         BIT,
    P3NovEssentialOffer          BIT,
    P3NovALEmemberCount          INT,
    P3NovSection4980hCount       INT,
    P3NovAggregatedGroup         BIT,
    P3DecEssentialOffer          BIT,
    P3DecALEmemberCount          INT,
    P3DecSection4980hCount       INT,
    P3DecAggregatedGroup         BIT,
    P4L36Name                    VARCHAR(100),
    P4L36EIN                     VARCHAR(200),
    P4L37Name                    VARCHAR(100),
    P4L37EIN                     VARCHAR(200),
    P4L38Name                    VARCHAR(100),
    P4L38EIN                     VARCHAR(200),
    P4L39Name                    VARCHAR(100),
    P4L39EIN                     VARCHAR(200),
    P4L40Name                    VARCHAR(100),
    P4L40EIN                     VARCHAR(200),
    P4L41Name                    VARCHAR(100),
    P4L41EIN                     VARCHAR(200),
    P4L42Name                    VARCHAR(100),
    P4L42EIN                     VARCHAR(200),
    P4L43Name                    VARCHAR(100),
    P4L43EIN                     VARCHAR(200),
    P4L44Name                    VARCHAR(100),
    P4L44EIN                     VARCHAR(200),
    P4L45Name                    VARCHAR(100),
    P4L45EIN                     VARCHAR(200),
    P4L46Name                    VARCHAR(100),
    P4L46EIN                     VARCHAR(200),
    P4L47Name                    VARCHAR(100),
    P4L47EIN                     VARCHAR(200),
    P4L48Name                    VARCHAR(100),
    P4L48EIN                     VARCHAR(200),
    P4L49Name                    VARCHAR(100),
    P4L49EIN                     VARCHAR(200),
    P4L50Name                    VARCHAR(100),
    P4L50EIN                     VARCHAR(200),
    P4L51Name                    VARCHAR(100),
    P4L51EIN                     VARCHAR(200),
    P4L52Name                    VARCHAR(100),
    P4L52EIN                     VARCHAR(200),
    P4L53Name                    VARCHAR(100),
    P4L53EIN                     VARCHAR(200),
    P4L54Name                    VARCHAR(100),
    P4L54EIN                     VARCHAR(200),
    P4L55Name                    VARCHAR(100),
    P4L55EIN                     VARCHAR(200),
    P4L56Name                    VARCHAR(100),
    P4L56EIN                     VARCHAR(200),
    P4L57Name                    VARCHAR(100),
    P4L57EIN                     VARCHAR(200),
    P4L58Name                    VARCHAR(100),
    P4L58EIN                     VARCHAR(200),
    P4L59Name                    VARCHAR(100),
    P4L59EIN                     VARCHAR(200),
    P4L60Name                    VARCHAR(100),
    P4L60EIN                     VARCHAR(200),
    P4L61Name                    VARCHAR(100),
    P4L61EIN                     VARCHAR(200),
    P4L62Name                    VARCHAR(100),
    P4L62EIN                     VARCHAR(200),
    P4L63Name                    VARCHAR(100),
    P4L63EIN                     VARCHAR(200),
    P4L64Name                    VARCHAR(100),
    P4L64EIN                     VARCHAR(200),
    P4L65Name                    VARCHAR(100),
    P4L65EIN                     VARCHAR(200),
    IsVoid                       BIT DEFAULT 0,
    IsCorrected                  BIT DEFAULT 0,
    IsFinished                   BIT DEFAULT 0,
    IsEFile                      BIT DEFAULT 0,
    IsPrinted                    BIT DEFAULT 0,
    IsPrintedCopyB               BIT DEFAULT 0,
    IsEfiled                     BIT DEFAULT 0,
    IsExported                   BIT DEFAULT 0,
    IsDirectFiled                BIT DEFAULT 0,
    DateModified                 DATETIME
);

CREATE TABLE IrsFormData1095C (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormDataW2c (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormDataW3c (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1095B (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE TABLE IrsFormData1094B (
    Id             INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    RecipientId    INT,
    FilerId        INT,
    ClientId       INT,
    AccountNumber  VARCHAR(40),
    ControlId      VARCHAR(20),
    IsVoid         BIT DEFAULT 0,
    IsCorrected    BIT DEFAULT 0,
    IsFinished     BIT DEFAULT 0,
    IsEFile        BIT DEFAULT 0,
    IsPrinted      BIT DEFAULT 0,
    IsPrintedCopyB BIT DEFAULT 0,
    IsEfiled       BIT DEFAULT 0,
    IsExported     BIT DEFAULT 0,
    IsDirectFiled  BIT DEFAULT 0,
    DateModified   DATETIME
);

CREATE VIEW viewForm1098PerRecipientPerFiler AS
            SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME,
               FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location,
               FilerEntity.TaxId AS FEDERALID, FilerEntity.AddressStreetLine1 AS P_ADDRLN1,
               FilerEntity.AddressStreetLine2 AS P_ADDRLN2, FilerEntity.AddressCity AS FilerCity,
               FilerEntity.AddressStateOrProvince AS FilerState,
               FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
               FilerEntity.Phone,
               RecipientEntity.TaxId AS R_SSN, RecipientEntity.EntityName2 AS R_NAME2,
               RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
               RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
               t1098.IsFinished AS FINISHED, Recipient.Id AS PERSID,
               RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
               RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
               RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
               t1098.ClientId AS ID_CLIENT, t1098.AccountNumber AS ACCT_NO,
               t1098.AmtMortgageInterest AS INTEREST, t1098.AmtOutstanding AS OutstandingMortgage,
               ifnull(t1098.OriginationDate, '') AS OriginationDate,
               t1098.AmtOverPaid AS OVERPAID, t1098.AmtInsurance AS INSURANCE,
               t1098.AmtPointPaid AS POINTPAID, t1098.IsSameAddress AS SameAddress,
               t1098.PropertyAddress1, t1098.PropertyAddress2, t1098.PropertyAddress3,
               t1098.PropertyDesc1 AS DESC1, t1098.PropertyDesc2 AS DESC2,
               t1098.PropertyDesc3 AS DESC3, t1098.PropertyDesc4 AS DESC4,
               t1098.NumberOfMortgage AS NUMBERMORTGAGE,
               t1098.Other1, t1098.Other2, ifnull(t1098.AcquisitionDate, '') AS AcquisitionDate, 
               t1098.IsVoid, t1098.IsCorrected, t1098.Id, t1098.IsEFile
        FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1098 AS t1098 ON Recipient.Id = t1098.RecipientId
         WHERE t1098.IsFinished = 1 
         ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;

CREATE VIEW IrsForm1098Totals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, t1098.IsFinished AS FINISHED,
               FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
               Printf("%10.2f", SUM(t1098.AmtMortgageInterest)) AS INTEREST,
               Printf("%10.2f",  SUM(t1098.AmtOutstanding)) AS OutstandingMortgage,
               Printf("%10.2f", SUM(t1098.AmtOverPaid)) AS OVERPAID,
               Printf("%10.2f", SUM(t1098.AmtInsurance)) AS INSURANCE,
               Printf("%10.2f", SUM(t1098.AmtPointPaid)) AS POINTPAID,
               SUM(IfNull(t1098.NumberOfMortgage, 1)) AS NumberMortgage,
               COUNT(FilerEntity.Phone) AS CountOfCOMPFEDID
            FROM Filer
               INNER JOIN
               Recipient ON Filer.Id = Recipient.FilerId
               INNER JOIN
               BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
               LEFT OUTER JOIN
               IrsFormData1098 AS t1098 ON Recipient.Id = t1098.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode,
                  FilerEntity.TaxId, t1098.IsFinished, Filer.Id
            HAVING t1098.IsFinished = 1;

CREATE VIEW viewForm1098tPerRecipientPerFiler AS
           SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX, 
            RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
           RecipientEntity.TaxId AS R_SSN, t1098t.IsFinished AS FINISHED,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           t1098t.ClientId AS ID_CLIENT, t1098t.AccountNumber AS ACCT_NO,
           t1098t.IsSolicitedTIN AS IsValidSsn, t1098t.ServiceProvider,
           t1098t.AmtTuition AS Tuition, t1098t.AmtRelatedExpenses AS RelatedExpenses,
           t1098t.IsReportMethod, t1098t.AmtAdjustments AS Adjusted,
           t1098t.AmtGrants AS Grants, t1098t.AmtAdjustPriorYear,
           t1098t.IsAcademicPeriod, t1098t.IsHalfTime, t1098t.IsGraduate,
           t1098t.AmtRefund, t1098t.IsVoid, t1098t.IsCorrected, t1098t.Id, t1098t.IsEFile
      FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1098t AS t1098t ON Recipient.Id = t1098t.RecipientId
     WHERE t1098t.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;

CREATE VIEW viewForm1099bPerRecipientPerFiler AS
    SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.PersNameLast AS R_LNAME, RecipientEntity.PersNameFirst AS R_FNAME, 
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
           RecipientEntity.TaxId AS R_SSN, b99.IsFinished AS FINISHED,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           b99.ClientId AS ID_CLIENT, b99.AccountNumber AS ACCT_NO,
           b99.IsFATCA AS FATCA, b99.IsSecondTaxIdNoted AS TIN_2,
           b99.CUSIP, b99.FORM8949Code, b99.FORM8949CodeDescription, b99.PropertyDescription,
           ifnull(b99.DateAcquired, '') AS DateAcquired, ifnull(b99.DateSold, '') AS DateSold,
           b99.AmtProceeds AS Proceeds, b99.AmtCost AS Costs,
           b99.AmtMarketDiscount AS Market, b99.AmtWashSales AS WashSales,
           b99.IsShortTerm AS ShortTerm, b99.IsLongTerm AS LongTerm,
           b99.IsOrdinary AS Ordinary, b99.IsIrsReported AS IrsReported,
           b99.AmtFederalTax AS FedTax, b99.IsNoncovered AS Noncovered,
           b99.IsGrossProceeds AS GrossProceeds, b99.IsNetProceeds AS NetProceeds,
           b99.IsLossNotAllowed AS LossNotAllowed, b99.AmtCurrentClosedContract AS CurrentClosedContract,
           b99.AmtPriorOpenContract AS PriorOpenContract, b99.AmtCurrentOpenContract AS CurrentOpenContract,
           b99.AmtAggregateProfit AS AggregateProfit, b99.IsCollectibles AS Collectibles, b99.IsQOF AS QOF, 
           b99.AmtBartering AS Bartering,
           b99.State1, b99.State2, b99.StateIdNo1, b99.StateIdNo2,
           b99.StateTaxWithheld1 AS StateTax1, b99.StateTaxWithheld2 AS StateTax2,
           b99.IsVoid, b99.IsCorrected, b99.Id, b99.IsEFile
      FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1099b AS b99 ON Recipient.Id = b99.RecipientId
     WHERE b99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;

CREATE VIEW viewForm1099cPerRecipientPerFiler AS
    SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN, c99.IsFinished AS FINISHED,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           c99.ClientId AS ID_CLIENT, c99.AccountNumber AS ACCT_NO,
           ifnull(c99.EventDate, '') AS EventDate, c99.AmtDebt,
           c99.AmtInterest AS Interest, c99.Description1, c99.Description2, c99.IsLiable, c99.EventCode,
           c99.AmtFairMarket AS Market, c99.IsVoid, c99.IsCorrected, c99.Id, c99.IsEFile
      FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1099c AS c99 ON Recipient.Id = c99.RecipientId
     WHERE c99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;

CREATE VIEW viewForm1099divPerRecipientPerFiler AS
           SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2, d99.IsFinished AS FINISHED, Recipient.Id AS PERSID,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           d99.ClientId AS ID_CLIENT, d99.AccountNumber AS ACCT_NO,
           d99.IsFATCA AS FATCA, d99.IsSecondTaxIdNoted AS TIN_2,
           d99.AmtTotalDividends, d99.AmtQualifiedDividends,
           d99.AmtTotalCapital, d99.AmtSec1250Gain, d99.AmtSec1202Gain, d99.AmtCollectibles,
           d99.AmtNonDividend, d99.AmtFederalTax, d99.AmtSection199A, d99.AmtExpenses,
           d99.AmtForeignTax, d99.CountryPossession,
           d99.AmtCashLiquidation, d99.AmtNonCashLiquidation,
           d99.AmtExemptInterest, d99.AmtBondInterest,
           d99.State1, d99.State2, d99.StateIDNo1, d99.StateIDNo2,
           d99.StateTaxWithheld1, d99.StateTaxWithheld2, d99.IsVoid, d99.IsCorrected, d99.Id, d99.IsEFile
      FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1099Div AS d99 ON Recipient.Id = d99.RecipientId
     WHERE d99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;

CREATE VIEW viewForm1099gPerRecipientPerFiler AS
            SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME, RecipientEntity.TaxId AS R_SSN, RecipientEntity.EntityName2 AS R_NAME2, 
             FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
             FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2, FilerEntity.AddressCity AS FilerCity, 
             FilerEntity.AddressStateOrProvince AS FilerState, FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip, FilerEntity.Phone,
             RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX, 
             RecipientEntity.PersNameMiddle AS R_MNAME, Recipient.Id AS PERSID, g99.ClientId AS ID_CLIENT, 
             RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2, RecipientEntity.AddressCity AS RecCity, 
             RecipientEntity.AddressStateOrProvince AS RecState, RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip, 
             g99.AccountNumber AS ACCT_NO, g99.AmtUnemployment AS Unemployment, 
             g99.AmtStateRefunds AS StateRefunds, g99.Box2TaxYear, g99.AmtFederalTax AS FederalTax, g99.AmtRTAA AS RTAA, g99.AmtGrants AS Grants, 
             g99.AmtAgriculture AS Agriculture, g99.IsTradeIncome, g99.IsSecondTaxIdNoted AS TIN_2, g99.AmtMarketGain AS MarketGain, g99.State1, g99.State2, 
             g99.StateIDNo1, g99.StateIDNo2, g99.StateTaxWithheld1, g99.StateTaxWithheld2, g99.IsVoid, g99.IsCorrected, g99.IsFinished AS FINISHED
            FROM BusinessEntity AS RecipientEntity INNER JOIN
             Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId INNER JOIN
             Filer ON Recipient.FilerId = Filer.Id INNER JOIN
             BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id INNER JOIN
             lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code INNER JOIN
             IrsFormData1099G AS g99 ON Recipient.Id = g99.RecipientId
            WHERE (g99.IsFinished = 1)
            ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;

CREATE VIEW viewForm1099intPerRecipientPerFiler AS
            SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameMiddle AS R_MNAME,
           RecipientEntity.PersNameLast AS R_LNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           Recipient.Id AS PERSID, i99.ClientId AS ID_CLIENT,
           i99.AccountNumber AS ACCT_NO, i99.IsFATCA AS FATCA,
           i99.IsSecondTaxIdNoted AS TIN_2, i99.PayerRTN,
           i99.InterestIncome, i99.EarlyWithdrawal, i99.USSavingsAndTreas,
           i99.FederalIncome, i99.Investment, i99.ForeignTax, i99.ForeignOrUSpossession,
           i99.TaxExempt, i99.SpecifiedPrivate, i99.MarketDiscount, i99.BondPremium,
           i99.BondPremiumOnTreasury, i99.BondPremiumOnTaxExempt, i99.TaxExemptAndCUSIPNo,
           i99.State1, i99.State2, i99.StateIDNo1, i99.StateIDNo2, i99.StateTaxWithheld1, i99.StateTaxWithheld2,
           i99.IsVoid, i99.IsCorrected, i99.IsFinished AS FINISHED, i99.Id, i99.IsEFile
      FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1099Int AS i99 ON Recipient.Id = i99.RecipientId
     WHERE i99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;

CREATE VIEW viewForm1099miscPerRecipientPerFiler AS
    SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME,
           FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location,
           FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN, RecipientEntity.TaxId AS MaskedTin,
           RecipientEntity.EntityName2 AS R_NAME2, RecipientEntity.PersNameFirst AS R_FNAME,
           RecipientEntity.PersNameLast AS R_LNAME, Recipient.Id AS PERSID,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           Misc.IsFinished AS FINISHED, Misc.Id, Misc.ClientId AS ID_CLIENT,
           Misc.AccountNumber AS ACCT_NO, Misc.IsFATCA AS FATCA, Misc.IsSecondTaxIdNoted AS TIN_2,
           Misc.AmtRent AS RENTS, Misc.AmtRoyalties AS ROYALTY, Misc.AmtOtherIncome AS OTHER_INC,
           Misc.AmtFederalIncomeTaxWithheld AS FEDTX_WH, Misc.AmtFishingBoatProceeds AS FISH_BOAT,
           Misc.AmtMedicalPayments AS MED_PMTS, Misc.AmtSubstitutePayInLieuDivOrInt AS SUB_PMTS,
           Misc.IsSoldResaleProducts5000Plus AS DIR_SALES, Misc.AmtCropInsuranceProceeds AS CROP_INS,
           Misc.AmtExcessGoldParachutePmt AS PARACHUTE, Misc.AmtGrossProceedsPaidAttorney AS ATTORNEYPAID,
           Misc.AmtSection409ADeferrals AS Deferral409A, Misc.AmtSection409AIncome AS Income409A,
           Misc.AmtTaxWithheldState01 AS STATETX1, Misc.AmtTaxWithheldState02 AS STATETX2,
           Misc.StateCode01 AS P_STATE1, Misc.StateCode02 AS P_STATE2,
           Misc.PayerStateCode01 AS P_STATEID1, Misc.PayerStateCode02 AS P_STATEID2,
           Misc.AmtIncomeState01 AS STATEINC1, Misc.AmtIncomeState02 AS STATEINC2,
           Misc.IsVoid, Misc.IsCorrected, Misc.IsEFile, Misc.IsStateFiling1, Misc.IsStateFiling2
      FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1099Misc AS Misc ON Recipient.Id = Misc.RecipientId
     WHERE Misc.IsFinished = 1
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;

INSERT INTO Setting (Id, SoftwareId, SoftwareTitle, PriorVersion_DirectoryName, Status, TitleVersion)
VALUES (1, 1, 'LaserLink', '', 'Active', NULL);

INSERT INTO Preparer (Id, ProductKey, SoftwareTitle, ProductName, IsAccountCreated, hasTutorials, IsEfileGuide, IsTestPrint,
                      showEFileMessage, isCorrectMessage, IsEfilePromoted, IsRegistered, IsUsed, IsEfilePopUp, OptionToEfile)
VALUES (1, '', 'LaserLink', 'LSL', 0, 1, 0, 0, 0, 0, 0, 0, 0, 0, 'NotNow');

INSERT INTO lkupCountry (Code, Name) VALUES
    ('US', 'United States'),
    ('CA', 'Canada'),
    ('MX', 'Mexico'),
    ('GB', 'United Kingdom'),
    ('IE', 'Ireland'),
    ('FR', 'France'),
    ('DE', 'Germany'),
    ('IT', 'Italy'),
    ('ES', 'Spain'),
    ('PT', 'Portugal'),
    ('NL', 'Netherlands'),
    ('BE', 'Belgium'),
    ('LU', 'Luxembourg'),
    ('CH', 'Switzerland'),
    ('AT', 'Austria'),
    ('DK', 'Denmark'),
    ('SE', 'Sweden'),
    ('NO', 'Norway'),
    ('FI', 'Finland'),
    ('IS', 'Iceland'),
    ('PL', 'Poland'),
    ('CZ', 'Czechia'),
    ('HU', 'Hungary'),
    ('GR', 'Greece'),
    ('RO', 'Romania'),
    ('UA', 'Ukraine'),
    ('RU', 'Russian Federation'),
    ('TR', 'Turkey'),
    ('IL', 'Israel'),
    ('AE', 'United Arab Emirates'),
    ('SA', 'Saudi Arabia'),
    ('EG', 'Egypt'),
    ('ZA', 'South Africa'),
    ('NG', 'Nigeria'),
    ('KE', 'Kenya'),
    ('IN', 'India'),
    ('PK', 'Pakistan'),
    ('CN', 'China'),
    ('HK', 'Hong Kong'),
    ('TW', 'Taiwan'),
    ('JP', 'Japan'),
    ('KR', 'Korea, Republic of'),
    ('PH', 'Philippines'),
    ('VN', 'Viet Nam'),
    ('TH', 'Thailand'),
    ('MY', 'Malaysia'),
    ('SG', 'Singapore'),
    ('ID', 'Indonesia'),
    ('AU', 'Australia'),
    ('NZ', 'New Zealand'),
    ('BR', 'Brazil'),
    ('AR', 'Argentina'),
    ('CL', 'Chile'),
    ('CO', 'Colombia'),
    ('PE', 'Peru'),
    ('VE', 'Venezuela'),
    ('DO', 'Dominican Republic'),
    ('JM', 'Jamaica'),
    ('BS', 'Bahamas'),
    ('BM', 'Bermuda'),
    ('CR', 'Costa Rica'),
    ('PA', 'Panama'),
    ('GT', 'Guatemala'),
    ('SV', 'El Salvador'),
    ('HN', 'Honduras'),
    ('HT', 'Haiti'),
    ('CU', 'Cuba'),
    ('TT', 'Trinidad and Tobago');

INSERT INTO lkupState (StateOrProvinceCode, Name) VALUES
    ('AL', 'Alabama'),
    ('AK', 'Alaska'),
    ('AZ', 'Arizona'),
    ('AR', 'Arkansas'),
    ('CA', 'California'),
    ('CO', 'Colorado'),
    ('CT', 'Connecticut'),
    ('DE', 'Delaware'),
    ('DC', 'District of Columbia'),
    ('FL', 'Florida'),
    ('GA', 'Georgia'),
    ('HI', 'Hawaii'),
    ('ID', 'Idaho'),
    ('IL', 'Illinois'),
    ('IN', 'Indiana'),
    ('IA', 'Iowa'),
    ('KS', 'Kansas'),
    ('KY', 'Kentucky'),
    ('LA', 'Louisiana'),
    ('ME', 'Maine'),
    ('MD', 'Maryland'),
    ('MA', 'Massachusetts'),
    ('MI', 'Michigan'),
    ('MN', 'Minnesota'),
    ('MS', 'Mississippi'),
    ('MO', 'Missouri'),
    ('MT', 'Montana'),
    ('NE', 'Nebraska'),
    ('NV', 'Nevada'),
    ('NH', 'New Hampshire'),
    ('NJ', 'New Jersey'),
    ('NM', 'New Mexico'),
    ('NY', 'New York'),
    ('NC', 'North Carolina'),
    ('ND', 'North Dakota'),
    ('OH', 'Ohio'),
    ('OK', 'Oklahoma'),
    ('OR', 'Oregon'),
    ('PA', 'Pennsylvania'),
    ('RI', 'Rhode Island'),
    ('SC', 'South Carolina'),
    ('SD', 'South Dakota'),
    ('TN', 'Tennessee'),
    ('TX', 'Texas'),
    ('UT', 'Utah'),
    ('VT', 'Vermont'),
    ('VA', 'Virginia'),
    ('WA', 'Washington'),
    ('WV', 'West Virginia'),
    ('WI', 'Wisconsin'),
    ('WY', 'Wyoming'),
    ('AS', 'American Samoa'),
    ('GU', 'Guam'),
    ('MP', 'Northern Mariana Islands'),
    ('PR', 'Puerto Rico'),
    ('VI', 'U.S. Virgin Islands');

-- Utilities: the import error list and the payers and recipients the e-file export sends
CREATE TABLE ImportError (
    Id           INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    FilerId      INT,
    FormType     VARCHAR(20),
    RowNumber    INT,
    Name         VARCHAR(100),
    ErrorMessage VARCHAR(300),
    DateImported DATETIME
);

CREATE TABLE ExportPayerRecipient (
    Id                     INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
    FilerId                INT,
    RecipientId            INT,
    TaxId                  VARCHAR(200),
    IsTaxIdSSN             BIT,
    EntityName1            VARCHAR(100),
    EntityName2            VARCHAR(100),
    PersNameFirst          VARCHAR(50),
    PersNameMiddle         VARCHAR(50),
    PersNameLast           VARCHAR(50),
    PersNameSuffix         VARCHAR(10),
    AddressStreetLine1     VARCHAR(100),
    AddressStreetLine2     VARCHAR(100),
    AddressCity            VARCHAR(50),
    AddressStateOrProvince VARCHAR(50),
    AddressCountryCode     VARCHAR(2),
    AddressPostalCode      VARCHAR(20),
    Phone                  VARCHAR(20),
    Email                  VARCHAR(100),
    IsExported             BIT DEFAULT 0
);

-- e-file
-- The recipients exported to the e-file site.
CREATE TABLE EfileExport (
    RecipientId INTEGER PRIMARY KEY NOT NULL
);

COMMIT;
