-- Stands in for the i-Center server's database (ICENTER), which the i-Center stand-in (stubs/ICenter) runs SQL on.
-- Only the tables and columns the program's statements touch. Registration rows are written by the setup wizard.
-- Dialect of the SQL Server stand-in (see POS.sql and Database.vb): chunks end at a line holding only GO.

-- Versions that GetiCenterAcSystem reads (Select Version, SocketCompatibleVersion From AcSystem).
CREATE TABLE AcSystem (Version nvarchar(50), SocketCompatibleVersion nvarchar(50))
INSERT INTO AcSystem (Version, SocketCompatibleVersion) VALUES ('2013.2 Build 0004', '2013.2 Build 0004')
GO

-- One row per registered client socket.
CREATE TABLE AcClientSocketSQL (
    AcClientSocketSQLID nvarchar(50) NOT NULL PRIMARY KEY,
    AcCompanyID nvarchar(50),
    LocalDatabaseName nvarchar(100),
    LocalConnectionString nvarchar(max))
GO

-- The POS counters (locations) a client socket serves.
CREATE TABLE AcClientSocketSQLCounter (
    AcClientSocketSQLID nvarchar(50) NOT NULL,
    AcCompanyID nvarchar(50),
    AcLocationID nvarchar(50) NOT NULL,
    IsSync nvarchar(1),
    IsConfirm nvarchar(1),
    PRIMARY KEY (AcClientSocketSQLID, AcLocationID))
GO

CREATE TABLE AcCompanySystemSetting (
    AcCompanyID nvarchar(50) NOT NULL PRIMARY KEY,
    SmartSQLPostingAction nvarchar(20),
    SmartSQLPostingMethod nvarchar(20),
    IsEnableGST nvarchar(1),
    GSTEffectiveDate datetime,
    IsPriceSSTExclusive nvarchar(1),
    IsEnableSLT nvarchar(1),
    SLTEffectiveFromDate datetime,
    SLTEffectiveToDate datetime,
    IsEnableSVT nvarchar(1),
    SVTEffectiveFromDate datetime,
    SVTEffectiveToDate datetime)
GO

-- One row per client socket and sync job: last sync date, auto-run setting and the last run's log.
CREATE TABLE AcClientSocketSQLSyncAs (
    AcClientSocketSQLID nvarchar(50) NOT NULL,
    AcClientSocketSQLSyncID nvarchar(50) NOT NULL,
    SyncDate datetime,
    SyncAutoRunEnabled nvarchar(1),
    SyncAutoRunInMinute int,
    SyncIsUseFixedTime nvarchar(1),
    SyncStartTime datetime,
    SyncEndTime datetime,
    SyncStatus nvarchar(20),
    SyncTriggerMethod nvarchar(20),
    SyncLog nvarchar(max),
    PRIMARY KEY (AcClientSocketSQLID, AcClientSocketSQLSyncID))
GO

-- The companies that a client socket can be registered to (the setup wizard's company list), and their settings.
CREATE TABLE AcCompany (AcCompanyID nvarchar(50) NOT NULL PRIMARY KEY, AcCompanyName nvarchar(100))
INSERT INTO AcCompany (AcCompanyID, AcCompanyName) VALUES ('HQ', 'Head Office')
INSERT INTO AcCompanySystemSetting (AcCompanyID, SmartSQLPostingAction, SmartSQLPostingMethod) VALUES ('HQ', 'MANUAL', 'SUMMARY')
GO

-- The sync jobs (SmartSyncControl.AcClientSocketSyncIDEnum). When a client socket is registered, the database
-- itself gives it one AcClientSocketSQLSyncAs row per job, not synced yet and not run automatically.
CREATE TABLE AcClientSocketSQLSync (AcClientSocketSQLSyncID nvarchar(50) NOT NULL PRIMARY KEY)
INSERT INTO AcClientSocketSQLSync (AcClientSocketSQLSyncID) VALUES ('CashSales'), ('Stock'), ('StockBrand'), ('StockGroup'),
    ('StockCategory'), ('StockColor'), ('StockSize'), ('StockUom'), ('Location'), ('StockLocation'), ('Member'), ('MemberEthnic'),
    ('CusGroup'), ('Salesman'), ('MemberIncome'), ('MemberInterest'), ('MemberOccupation'), ('Area'), ('Term'), ('MemberSetting'),
    ('ConfirmSales'), ('MemberPoint'), ('POSUser'), ('DepositSales'), ('StockImage'), ('ReSyncMemberPoint')
GO
-- A trigger chunk is SQLite's own trigger syntax, run as it is.
CREATE TRIGGER AcClientSocketSQLSyncAsOfNewSocket AFTER INSERT ON AcClientSocketSQL
BEGIN
    INSERT INTO AcClientSocketSQLSyncAs (AcClientSocketSQLID, AcClientSocketSQLSyncID, SyncAutoRunEnabled, SyncAutoRunInMinute, SyncIsUseFixedTime)
    SELECT NEW.AcClientSocketSQLID, s.AcClientSocketSQLSyncID, 'N', 60, 'N' FROM AcClientSocketSQLSync s
    WHERE NOT EXISTS (SELECT 1 FROM AcClientSocketSQLSyncAs a WHERE a.AcClientSocketSQLID = NEW.AcClientSocketSQLID AND a.AcClientSocketSQLSyncID = s.AcClientSocketSQLSyncID);
END
GO

-- A panel's auto-run setting (SmartSyncControlBase.LoadSetting and the setting's two editors).
CREATE PROCEDURE pfGetAcClientSocketSQLSyncAsSetting @AcClientSocketID nvarchar(50), @AcClientSocketSyncID nvarchar(50) AS
Select SyncAutoRunEnabled, SyncAutoRunInMinute From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = @AcClientSocketID And AcClientSocketSQLSyncID = @AcClientSocketSyncID
GO
CREATE PROCEDURE pfSetAcClientSocketSQLSyncAsSetting @AcClientSocketID nvarchar(50), @AcClientSocketSyncID nvarchar(50), @SyncAutoRunInMinute int, @SyncAutoRunEnabled nvarchar(1) AS
Update AcClientSocketSQLSyncAs Set SyncAutoRunInMinute = @SyncAutoRunInMinute, SyncAutoRunEnabled = @SyncAutoRunEnabled Where AcClientSocketSQLID = @AcClientSocketID And AcClientSocketSQLSyncID = @AcClientSocketSyncID
GO
-- The log of a run; a successful run also records its sync date, from which the next update reads.
CREATE PROCEDURE pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID nvarchar(50), @AcClientSocketSyncID nvarchar(50), @SyncDate datetime, @SyncStartTime datetime, @SyncEndTime datetime, @SyncStatus nvarchar(20), @SyncTriggerMethod nvarchar(20), @SyncLog nvarchar(max) AS
Update AcClientSocketSQLSyncAs Set SyncStartTime = @SyncStartTime, SyncEndTime = @SyncEndTime, SyncStatus = @SyncStatus, SyncTriggerMethod = @SyncTriggerMethod, SyncLog = @SyncLog,
    SyncDate = Case When @SyncStatus = 'Success' Then @SyncDate Else SyncDate End
Where AcClientSocketSQLID = @AcClientSocketID And AcClientSocketSQLSyncID = @AcClientSocketSyncID
GO

-- ==== Stock Information panel (cli90070SyncStock) ====

GO

-- ==== Member panel (cli90110SyncMember) ====
-- Member code tables, written by the panel's pfSyncSQL...AddNewUpdateExists procedures (added, or brought up to date).
CREATE TABLE AcMemberEthnic (AcMemberEthnicID nvarchar(20) NOT NULL PRIMARY KEY, AcMemberEthnicDesc nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcMemberIncome (AcMemberIncomeID nvarchar(20) NOT NULL PRIMARY KEY, AcMemberIncomeDesc nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcMemberInterest (AcMemberInterestID nvarchar(20) NOT NULL PRIMARY KEY, AcMemberInterestDesc nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcMemberOccupation (AcMemberOccupationID nvarchar(20) NOT NULL PRIMARY KEY, AcMemberOccupationDesc nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcArea (AcAreaID nvarchar(20) NOT NULL PRIMARY KEY, AcAreaDesc nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcTerm (AcTermID nvarchar(20) NOT NULL PRIMARY KEY, AcTermDesc nvarchar(100), TermDays int, CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcCusGroup (AcCusGroupID nvarchar(20) NOT NULL PRIMARY KEY, AcCusGroupDesc nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcSalesman (AcSalesmanID nvarchar(20) NOT NULL PRIMARY KEY, AcSalesmanName nvarchar(100), AcSalesmanGroupID nvarchar(20), SmPhoneNumber nvarchar(30),
    SmEmail nvarchar(100), SmCountry nvarchar(50), SmRegion nvarchar(50), SmCity nvarchar(50), SmPostalCode nvarchar(20), SmAddress nvarchar(200), SmNotes nvarchar(max),
    CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int, Active nvarchar(1), CommissionPercentage float)
CREATE TABLE AcMemberSetting (PointCollectionEnabled nvarchar(1), PointMethod nvarchar(20), PointRate decimal(18,4), PointAmount decimal(18,4))
GO
-- Customers and members. AcINCardCustomer lists the cards changed on i-Center (LastSyncDate), to be sent to POS again;
-- a row in AcCustomerSQLPointCutOffDate means member points are kept on i-Center from its cut-off date on.
CREATE TABLE AcCustomer (AcCustomerID nvarchar(20) NOT NULL PRIMARY KEY, AcCustomerName nvarchar(100), AcTermID nvarchar(20), AcAreaID nvarchar(20), AcCusGroupID nvarchar(20),
    AcCusUDGroupID nvarchar(20), BillingAddress1 nvarchar(100), BillingAddress2 nvarchar(100), BillingAddress3 nvarchar(100), BillingAddress4 nvarchar(100),
    BillingTel1 nvarchar(30), BillingTel2 nvarchar(30), BillingFax1 nvarchar(30), BillingFax2 nvarchar(30), BillingPostalCode nvarchar(20), BillingContact1 nvarchar(50),
    BillingContact2 nvarchar(50), BillingEmail nvarchar(100), BillingHomePage nvarchar(100), IsActive nvarchar(1), Notes nvarchar(max), CreateBy nvarchar(50),
    CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int, AcCustomerNickName nvarchar(100), DateOfBirth datetime, IsMember nvarchar(1),
    Gender nvarchar(10), MemberNo nvarchar(50), MobileNo nvarchar(30), IdentityNo nvarchar(50), MemberJoinDate datetime, MemberExpireDate datetime,
    MemberMarriageDate datetime, AcMemberEthnicID nvarchar(20), AcMemberIncomeID nvarchar(20), AcMemberOccupationID nvarchar(20), MemberPointBalance decimal(18,4),
    MemberPointAccumulated decimal(18,4), PriceCode nvarchar(20), AcSalesmanID nvarchar(20), IsGSTRegister nvarchar(1), GSTRegisterNumber nvarchar(50))
CREATE TABLE AcINCardCustomer (CardNumber nvarchar(20) NOT NULL PRIMARY KEY, LastSyncDate datetime)
CREATE TABLE AcCustomerSQLPointCutOffDate (AcCompanyID nvarchar(50), CutOffDate datetime, EditDate datetime)
GO
CREATE PROCEDURE pfSyncSQLAcMemberEthnicAddNewUpdateExists @AcMemberEthnicID nvarchar(20), @AcMemberEthnicDesc nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
Update AcMemberEthnic Set AcMemberEthnicDesc = @AcMemberEthnicDesc, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcMemberEthnicID = @AcMemberEthnicID
Insert Into AcMemberEthnic Select @AcMemberEthnicID, @AcMemberEthnicDesc, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp Where Not Exists (Select 1 From AcMemberEthnic Where AcMemberEthnicID = @AcMemberEthnicID)
GO
CREATE PROCEDURE pfSyncSQLAcMemberIncomeAddNewUpdateExists @AcMemberIncomeID nvarchar(20), @AcMemberIncomeDesc nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
Update AcMemberIncome Set AcMemberIncomeDesc = @AcMemberIncomeDesc, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcMemberIncomeID = @AcMemberIncomeID
Insert Into AcMemberIncome Select @AcMemberIncomeID, @AcMemberIncomeDesc, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp Where Not Exists (Select 1 From AcMemberIncome Where AcMemberIncomeID = @AcMemberIncomeID)
GO
CREATE PROCEDURE pfSyncSQLAcMemberInterestAddNewUpdateExists @AcMemberInterestID nvarchar(20), @AcMemberInterestDesc nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
Update AcMemberInterest Set AcMemberInterestDesc = @AcMemberInterestDesc, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcMemberInterestID = @AcMemberInterestID
Insert Into AcMemberInterest Select @AcMemberInterestID, @AcMemberInterestDesc, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp Where Not Exists (Select 1 From AcMemberInterest Where AcMemberInterestID = @AcMemberInterestID)
GO
CREATE PROCEDURE pfSyncSQLAcMemberOccupationAddNewUpdateExists @AcMemberOccupationID nvarchar(20), @AcMemberOccupationDesc nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
Update AcMemberOccupation Set AcMemberOccupationDesc = @AcMemberOccupationDesc, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcMemberOccupationID = @AcMemberOccupationID
Insert Into AcMemberOccupation Select @AcMemberOccupationID, @AcMemberOccupationDesc, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp Where Not Exists (Select 1 From AcMemberOccupation Where AcMemberOccupationID = @AcMemberOccupationID)
GO
CREATE PROCEDURE pfSyncSQLAcAreaAddNewUpdateExists @AcAreaID nvarchar(20), @AcAreaDesc nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
Update AcArea Set AcAreaDesc = @AcAreaDesc, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcAreaID = @AcAreaID
Insert Into AcArea Select @AcAreaID, @AcAreaDesc, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp Where Not Exists (Select 1 From AcArea Where AcAreaID = @AcAreaID)
GO
CREATE PROCEDURE pfSyncSQLAcTermAddNewUpdateExists @AcTermID nvarchar(20), @AcTermDesc nvarchar(100), @TermDays int, @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
Update AcTerm Set AcTermDesc = @AcTermDesc, TermDays = @TermDays, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcTermID = @AcTermID
Insert Into AcTerm Select @AcTermID, @AcTermDesc, @TermDays, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp Where Not Exists (Select 1 From AcTerm Where AcTermID = @AcTermID)
GO
CREATE PROCEDURE pfSyncSQLAcCusGroupAddNewUpdateExists @AcCusGroupID nvarchar(20), @AcCusGroupDesc nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
Update AcCusGroup Set AcCusGroupDesc = @AcCusGroupDesc, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcCusGroupID = @AcCusGroupID
Insert Into AcCusGroup Select @AcCusGroupID, @AcCusGroupDesc, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp Where Not Exists (Select 1 From AcCusGroup Where AcCusGroupID = @AcCusGroupID)
GO
-- One setting row for all.
CREATE PROCEDURE pfSyncSQLAcMemberSettingAddNewUpdateExists @PointCollectionEnabled nvarchar(1), @PointMethod nvarchar(20), @PointRate decimal(18,4), @PointAmount decimal(18,4) AS
Update AcMemberSetting Set PointCollectionEnabled = @PointCollectionEnabled, PointMethod = @PointMethod, PointRate = @PointRate, PointAmount = @PointAmount
Insert Into AcMemberSetting Select @PointCollectionEnabled, @PointMethod, @PointRate, @PointAmount Where Not Exists (Select 1 From AcMemberSetting)
GO
-- Salesmen serve every company: the company's list is all of them.
CREATE PROCEDURE pfSyncSQLAcSalesmanSelect @AcCompanyID nvarchar(50) AS
Select AcSalesmanID, AcSalesmanName, CommissionPercentage, CreateBy, CreateDate, EditBy, EditDate, Active From AcSalesman
Where Exists (Select 1 From AcCompany Where AcCompanyID = @AcCompanyID)
GO
CREATE PROCEDURE pfSyncSQLAcSalesmanAddNewUpdateExists @AcSalesmanID nvarchar(20), @AcSalesmanName nvarchar(100), @AcSalesmanGroupID nvarchar(20), @SmPhoneNumber nvarchar(30),
    @SmEmail nvarchar(100), @SmCountry nvarchar(50), @SmRegion nvarchar(50), @SmCity nvarchar(50), @SmPostalCode nvarchar(20), @SmAddress nvarchar(200), @SmNotes nvarchar(max),
    @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int, @Active nvarchar(1), @CommissionPercentage float AS
Update AcSalesman Set AcSalesmanName = @AcSalesmanName, AcSalesmanGroupID = @AcSalesmanGroupID, SmPhoneNumber = @SmPhoneNumber, SmEmail = @SmEmail, SmCountry = @SmCountry,
    SmRegion = @SmRegion, SmCity = @SmCity, SmPostalCode = @SmPostalCode, SmAddress = @SmAddress, SmNotes = @SmNotes, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp,
    Active = @Active, CommissionPercentage = @CommissionPercentage
Where AcSalesmanID = @AcSalesmanID
Insert Into AcSalesman Select @AcSalesmanID, @AcSalesmanName, @AcSalesmanGroupID, @SmPhoneNumber, @SmEmail, @SmCountry, @SmRegion, @SmCity, @SmPostalCode, @SmAddress, @SmNotes,
    @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp, @Active, @CommissionPercentage Where Not Exists (Select 1 From AcSalesman Where AcSalesmanID = @AcSalesmanID)
GO
-- The members edited since @LastSyncDate.
CREATE PROCEDURE pfSyncSQLAcMemberSelect @LastSyncDate datetime AS
Select AcCustomerID, AcCustomerName, AcTermID, AcAreaID, AcCusGroupID, BillingAddress1, BillingAddress2, BillingAddress3, BillingAddress4, BillingTel1, BillingTel2,
    BillingFax1, BillingContact1, BillingContact2, BillingEmail, BillingHomePage, IsActive, Notes, CreateBy, CreateDate, EditBy, EditDate, AcCustomerNickName,
    GSTRegisterNumber, DateOfBirth, Gender, MemberNo, MobileNo, IdentityNo, MemberJoinDate, MemberExpireDate, MemberMarriageDate, AcMemberEthnicID, AcMemberIncomeID,
    AcMemberOccupationID, MemberPointBalance, MemberPointAccumulated, PriceCode, AcSalesmanID, IsGSTRegister
From AcCustomer Where IsMember = 'Y' And EditDate >= @LastSyncDate
GO
-- A member from POS: added, or brought up to date; after a point cut-off (IsCutOff Y) i-Center keeps its own point balances.
CREATE PROCEDURE pfSyncSQLAcCustomerAddNewUpdateExists @AcCustomerID nvarchar(20), @AcCustomerName nvarchar(100), @AcTermID nvarchar(20), @AcAreaID nvarchar(20),
    @AcCusGroupID nvarchar(20), @AcCusUDGroupID nvarchar(20), @BillingAddress1 nvarchar(100), @BillingAddress2 nvarchar(100), @BillingAddress3 nvarchar(100),
    @BillingAddress4 nvarchar(100), @BillingTel1 nvarchar(30), @BillingTel2 nvarchar(30), @BillingFax1 nvarchar(30), @BillingFax2 nvarchar(30), @BillingPostalCode nvarchar(20),
    @BillingContact1 nvarchar(50), @BillingContact2 nvarchar(50), @BillingEmail nvarchar(100), @BillingHomePage nvarchar(100), @IsActive nvarchar(1), @Notes nvarchar(max),
    @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int, @AcCustomerNickName nvarchar(100), @DateOfBirth datetime,
    @IsMember nvarchar(1), @Gender nvarchar(10), @MemberNo nvarchar(50), @MobileNo nvarchar(30), @IdentityNo nvarchar(50), @MemberJoinDate datetime,
    @MemberExpireDate datetime, @MemberMarriageDate datetime, @AcMemberEthnicID nvarchar(20), @AcMemberIncomeID nvarchar(20), @AcMemberOccupationID nvarchar(20),
    @MemberPointBalance decimal(18,4), @MemberPointAccumulated decimal(18,4), @PriceCode nvarchar(20), @AcSalesmanID nvarchar(20), @IsCutOff nvarchar(1),
    @IsGSTRegister nvarchar(1), @GSTRegisterNumber nvarchar(50) AS
Update AcCustomer Set AcCustomerName = @AcCustomerName, AcTermID = @AcTermID, AcAreaID = @AcAreaID, AcCusGroupID = @AcCusGroupID, AcCusUDGroupID = @AcCusUDGroupID,
    BillingAddress1 = @BillingAddress1, BillingAddress2 = @BillingAddress2, BillingAddress3 = @BillingAddress3, BillingAddress4 = @BillingAddress4, BillingTel1 = @BillingTel1,
    BillingTel2 = @BillingTel2, BillingFax1 = @BillingFax1, BillingFax2 = @BillingFax2, BillingPostalCode = @BillingPostalCode, BillingContact1 = @BillingContact1,
    BillingContact2 = @BillingContact2, BillingEmail = @BillingEmail, BillingHomePage = @BillingHomePage, IsActive = @IsActive, Notes = @Notes, EditBy = @EditBy,
    EditDate = @EditDate, Stamp = @Stamp, AcCustomerNickName = @AcCustomerNickName, DateOfBirth = @DateOfBirth, IsMember = @IsMember, Gender = @Gender, MemberNo = @MemberNo,
    MobileNo = @MobileNo, IdentityNo = @IdentityNo, MemberJoinDate = @MemberJoinDate, MemberExpireDate = @MemberExpireDate, MemberMarriageDate = @MemberMarriageDate,
    AcMemberEthnicID = @AcMemberEthnicID, AcMemberIncomeID = @AcMemberIncomeID, AcMemberOccupationID = @AcMemberOccupationID,
    MemberPointBalance = Case When @IsCutOff = 'Y' Then MemberPointBalance Else @MemberPointBalance End,
    MemberPointAccumulated = Case When @IsCutOff = 'Y' Then MemberPointAccumulated Else @MemberPointAccumulated End,
    PriceCode = @PriceCode, AcSalesmanID = @AcSalesmanID, IsGSTRegister = @IsGSTRegister, GSTRegisterNumber = @GSTRegisterNumber
Where AcCustomerID = @AcCustomerID
Insert Into AcCustomer Select @AcCustomerID, @AcCustomerName, @AcTermID, @AcAreaID, @AcCusGroupID, @AcCusUDGroupID, @BillingAddress1, @BillingAddress2, @BillingAddress3,
    @BillingAddress4, @BillingTel1, @BillingTel2, @BillingFax1, @BillingFax2, @BillingPostalCode, @BillingContact1, @BillingContact2, @BillingEmail, @BillingHomePage,
    @IsActive, @Notes, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp, @AcCustomerNickName, @DateOfBirth, @IsMember, @Gender, @MemberNo, @MobileNo, @IdentityNo,
    @MemberJoinDate, @MemberExpireDate, @MemberMarriageDate, @AcMemberEthnicID, @AcMemberIncomeID, @AcMemberOccupationID, @MemberPointBalance, @MemberPointAccumulated,
    @PriceCode, @AcSalesmanID, @IsGSTRegister, @GSTRegisterNumber
Where Not Exists (Select 1 From AcCustomer Where AcCustomerID = @AcCustomerID)
GO

-- ==== Sales Summary Posting (sql90010SyncConfirmSales: SyncCashSales) ====

GO

-- ==== Member Point Posting and ReSync Member Point (sql90020SyncMemberPoint, sql90060ReSyncMemberPoint) ====

GO

-- ==== Deposit Sales (sql90040SyncDepositSales) ====

GO

-- ==== POS User and Stock Image (sql90030SyncAcPersonal, sql90050SyncStockImage) ====

GO
