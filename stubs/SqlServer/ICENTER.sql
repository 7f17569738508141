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
-- The stock the client sockets send: code tables, locations, stock per company and unit, and prices per location.
-- Each AddNewUpdateExists updates the row with its key or inserts it. The Acvw_SmartBizSQL* tables are the staging rows
-- that SqlBulkCopy fills from the POS selects (same column order), tagged with the run's AcObjectID.
CREATE TABLE AcStockBrand (AcStockBrandID nvarchar(50) NOT NULL PRIMARY KEY, AcStockBrandDesc nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcStockGroup (AcStockGroupID nvarchar(50) NOT NULL PRIMARY KEY, AcStockGroupDesc nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcStockCategory (AcStockCategoryID nvarchar(50) NOT NULL PRIMARY KEY, AcStockCategoryDesc nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcStockColor (AcStockColorID nvarchar(50) NOT NULL PRIMARY KEY, AcStockColorDesc nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcStockSize (AcStockSizeID nvarchar(50) NOT NULL PRIMARY KEY, AcStockSizeDesc nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcStockUom (AcStockUomID nvarchar(50) NOT NULL PRIMARY KEY, AcStockUomDesc nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcLocation (AcLocationID nvarchar(50) NOT NULL PRIMARY KEY, AcCompanyID nvarchar(50), AcLocationDesc nvarchar(100), Address1 nvarchar(100),
    Address2 nvarchar(100), Address3 nvarchar(100), Address4 nvarchar(100), Phone1 nvarchar(50), Phone2 nvarchar(50), Fax nvarchar(50), Contact1 nvarchar(100),
    Contact2 nvarchar(100), Attention nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
CREATE TABLE AcStockCompany (AcCompanyID nvarchar(50) NOT NULL, AcStockID nvarchar(50) NOT NULL, AcStockUOMID nvarchar(50) NOT NULL, StockDescription1 nvarchar(200), StockDescription2 nvarchar(200), StockUOMRate decimal(18,4),
    StockCost decimal(18,4), StockPrice1 decimal(18,4), StockPrice2 decimal(18,4), StockPrice3 decimal(18,4), StockPrice4 decimal(18,4), StockPrice5 decimal(18,4),
    StockGovernmentTaxRate decimal(18,4), AcCostingMethodID nvarchar(50), StockBarcode nvarchar(50), AcStockBrandID nvarchar(50), AcStockCategoryID nvarchar(50), AcStockGroupID nvarchar(50),
    AcStockColorID nvarchar(50), AcStockSizeID nvarchar(50), AcStockUDGroup1ID nvarchar(50), AcStockUDGroup2ID nvarchar(50), AcStockUDGroup3ID nvarchar(50), StockIsNotAllowDiscount nvarchar(1),
    StockIsActive nvarchar(1), StockIsOpenPrice nvarchar(1), StockIsWeightItem nvarchar(1), StockNotes nvarchar(max), CreateBy nvarchar(50), CreateDate datetime,
    EditBy nvarchar(50), EditDate datetime, Stamp int,
    PRIMARY KEY (AcCompanyID, AcStockID, AcStockUOMID))
CREATE TABLE Acvw_SmartBizSQLAcStockCompany (AcObjectID nvarchar(50), AcCompanyID nvarchar(50), StockID nvarchar(50), Uom nvarchar(50), UomDescription nvarchar(200),
    Description1 nvarchar(200), Conversion_Rate decimal(18,4), Cost decimal(18,4), Price1 decimal(18,4), Price2 decimal(18,4), Price3 decimal(18,4), Price4 decimal(18,4),
    Price5 decimal(18,4), Tax decimal(18,4), CostingMethod nvarchar(20), Barcode nvarchar(50), Brand nvarchar(50), Category nvarchar(50), Grp nvarchar(50), Colour nvarchar(50),
    Sizes nvarchar(50), Active nvarchar(1), chPriceExc nvarchar(1), IsWeight nvarchar(1), Notes nvarchar(max), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcStockLocation (AcCompanyID nvarchar(50) NOT NULL, AcLocationID nvarchar(50) NOT NULL, AcStockID nvarchar(50) NOT NULL, AcStockUOMID nvarchar(50) NOT NULL,
    StockPosPrice decimal(18,4), StockIsActiveAtPOS nvarchar(1), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int,
    PRIMARY KEY (AcCompanyID, AcLocationID, AcStockID, AcStockUOMID))
CREATE TABLE Acvw_SmartBizSQLAcStockLocation (AcObjectID nvarchar(50), TempID nvarchar(20), Counter nvarchar(50), StockID nvarchar(50), Uom nvarchar(50),
    PosPrice decimal(18,4), Active nvarchar(1), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
GO
CREATE PROCEDURE pfSyncSQLAcStockBrandAddNewUpdateExists @AcStockBrandID nvarchar(50), @AcStockBrandDesc nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
IF EXISTS (Select 1 From AcStockBrand Where AcStockBrandID = @AcStockBrandID)
    Update AcStockBrand Set AcStockBrandDesc = @AcStockBrandDesc, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcStockBrandID = @AcStockBrandID
ELSE
    Insert Into AcStockBrand (AcStockBrandID, AcStockBrandDesc, CreateBy, CreateDate, EditBy, EditDate, Stamp) Values (@AcStockBrandID, @AcStockBrandDesc, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp)
GO
CREATE PROCEDURE pfSyncSQLAcStockGroupAddNewUpdateExists @AcStockGroupID nvarchar(50), @AcStockGroupDesc nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
IF EXISTS (Select 1 From AcStockGroup Where AcStockGroupID = @AcStockGroupID)
    Update AcStockGroup Set AcStockGroupDesc = @AcStockGroupDesc, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcStockGroupID = @AcStockGroupID
ELSE
    Insert Into AcStockGroup (AcStockGroupID, AcStockGroupDesc, CreateBy, CreateDate, EditBy, EditDate, Stamp) Values (@AcStockGroupID, @AcStockGroupDesc, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp)
GO
CREATE PROCEDURE pfSyncSQLAcStockCategoryAddNewUpdateExists @AcStockCategoryID nvarchar(50), @AcStockCategoryDesc nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
IF EXISTS (Select 1 From AcStockCategory Where AcStockCategoryID = @AcStockCategoryID)
    Update AcStockCategory Set AcStockCategoryDesc = @AcStockCategoryDesc, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcStockCategoryID = @AcStockCategoryID
ELSE
    Insert Into AcStockCategory (AcStockCategoryID, AcStockCategoryDesc, CreateBy, CreateDate, EditBy, EditDate, Stamp) Values (@AcStockCategoryID, @AcStockCategoryDesc, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp)
GO
CREATE PROCEDURE pfSyncSQLAcStockColorAddNewUpdateExists @AcStockColorID nvarchar(50), @AcStockColorDesc nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
IF EXISTS (Select 1 From AcStockColor Where AcStockColorID = @AcStockColorID)
    Update AcStockColor Set AcStockColorDesc = @AcStockColorDesc, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcStockColorID = @AcStockColorID
ELSE
    Insert Into AcStockColor (AcStockColorID, AcStockColorDesc, CreateBy, CreateDate, EditBy, EditDate, Stamp) Values (@AcStockColorID, @AcStockColorDesc, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp)
GO
CREATE PROCEDURE pfSyncSQLAcStockSizeAddNewUpdateExists @AcStockSizeID nvarchar(50), @AcStockSizeDesc nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
IF EXISTS (Select 1 From AcStockSize Where AcStockSizeID = @AcStockSizeID)
    Update AcStockSize Set AcStockSizeDesc = @AcStockSizeDesc, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcStockSizeID = @AcStockSizeID
ELSE
    Insert Into AcStockSize (AcStockSizeID, AcStockSizeDesc, CreateBy, CreateDate, EditBy, EditDate, Stamp) Values (@AcStockSizeID, @AcStockSizeDesc, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp)
GO
CREATE PROCEDURE pfSyncSQLAcStockUomAddNewUpdateExists @AcStockUomID nvarchar(50), @AcStockUomDesc nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
IF EXISTS (Select 1 From AcStockUom Where AcStockUomID = @AcStockUomID)
    Update AcStockUom Set AcStockUomDesc = @AcStockUomDesc, EditBy = @EditBy, EditDate = @EditDate, Stamp = @Stamp Where AcStockUomID = @AcStockUomID
ELSE
    Insert Into AcStockUom (AcStockUomID, AcStockUomDesc, CreateBy, CreateDate, EditBy, EditDate, Stamp) Values (@AcStockUomID, @AcStockUomDesc, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp)
GO
CREATE PROCEDURE pfSyncSQLAcLocationAddNewUpdateExists @AcLocationID nvarchar(50), @AcCompanyID nvarchar(50), @AcLocationDesc nvarchar(100), @Address1 nvarchar(100),
    @Address2 nvarchar(100), @Address3 nvarchar(100), @Address4 nvarchar(100), @Phone1 nvarchar(50), @Phone2 nvarchar(50), @Fax nvarchar(50), @Contact1 nvarchar(100),
    @Contact2 nvarchar(100), @Attention nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int, @AcClientSocketSQLID nvarchar(50) AS
Delete AcLocation Where AcLocationID = @AcLocationID
Insert Into AcLocation (AcLocationID, AcCompanyID, AcLocationDesc, Address1, Address2, Address3, Address4, Phone1, Phone2, Fax, Contact1, Contact2, Attention, CreateBy, CreateDate, EditBy, EditDate, Stamp)
Values (@AcLocationID, @AcCompanyID, @AcLocationDesc, @Address1, @Address2, @Address3, @Address4, @Phone1, @Phone2, @Fax, @Contact1, @Contact2, @Attention, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp)
GO
CREATE PROCEDURE pfSyncSQLAcStockCompanyAddNewUpdateExists @AcCompanyID nvarchar(50), @AcStockID nvarchar(50), @AcStockUOMID nvarchar(50), @StockDescription1 nvarchar(200), @StockDescription2 nvarchar(200), @StockUOMRate decimal(18,4),
    @StockCost decimal(18,4), @StockPrice1 decimal(18,4), @StockPrice2 decimal(18,4), @StockPrice3 decimal(18,4), @StockPrice4 decimal(18,4), @StockPrice5 decimal(18,4),
    @StockGovernmentTaxRate decimal(18,4), @AcCostingMethodID nvarchar(50), @StockBarcode nvarchar(50), @AcStockBrandID nvarchar(50), @AcStockCategoryID nvarchar(50), @AcStockGroupID nvarchar(50),
    @AcStockColorID nvarchar(50), @AcStockSizeID nvarchar(50), @AcStockUDGroup1ID nvarchar(50), @AcStockUDGroup2ID nvarchar(50), @AcStockUDGroup3ID nvarchar(50), @StockIsNotAllowDiscount nvarchar(1),
    @StockIsActive nvarchar(1), @StockIsOpenPrice nvarchar(1), @StockIsWeightItem nvarchar(1), @StockNotes nvarchar(max), @CreateBy nvarchar(50), @CreateDate datetime,
    @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
Delete AcStockCompany Where AcCompanyID = @AcCompanyID And AcStockID = @AcStockID And AcStockUOMID = @AcStockUOMID
Insert Into AcStockCompany (AcCompanyID, AcStockID, AcStockUOMID, StockDescription1, StockDescription2, StockUOMRate, StockCost, StockPrice1, StockPrice2, StockPrice3, StockPrice4,
    StockPrice5, StockGovernmentTaxRate, AcCostingMethodID, StockBarcode, AcStockBrandID, AcStockCategoryID, AcStockGroupID, AcStockColorID, AcStockSizeID, AcStockUDGroup1ID, AcStockUDGroup2ID,
    AcStockUDGroup3ID, StockIsNotAllowDiscount, StockIsActive, StockIsOpenPrice, StockIsWeightItem, StockNotes, CreateBy, CreateDate, EditBy, EditDate, Stamp)
Values (@AcCompanyID, @AcStockID, @AcStockUOMID, @StockDescription1, @StockDescription2, @StockUOMRate, @StockCost, @StockPrice1, @StockPrice2, @StockPrice3, @StockPrice4,
    @StockPrice5, @StockGovernmentTaxRate, @AcCostingMethodID, @StockBarcode, @AcStockBrandID, @AcStockCategoryID, @AcStockGroupID, @AcStockColorID, @AcStockSizeID, @AcStockUDGroup1ID, @AcStockUDGroup2ID,
    @AcStockUDGroup3ID, @StockIsNotAllowDiscount, @StockIsActive, @StockIsOpenPrice, @StockIsWeightItem, @StockNotes, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp)
GO
-- Download All: the staged rows of this run (@AcObjectID) replace the company's stock of the same keys, mapped as the row by row update maps them.
CREATE PROCEDURE pfSyncSQLAcStockCompanyDownloadAll @AcCompanyID nvarchar(50), @AcObjectID nvarchar(50) AS
Delete AcStockCompany Where AcCompanyID = @AcCompanyID And Exists (Select 1 From Acvw_SmartBizSQLAcStockCompany s Where s.AcObjectID = @AcObjectID And s.StockID = AcStockCompany.AcStockID And s.Uom = AcStockCompany.AcStockUOMID)
Insert Into AcStockCompany (AcCompanyID, AcStockID, AcStockUOMID, StockDescription1, StockDescription2, StockUOMRate, StockCost, StockPrice1, StockPrice2, StockPrice3, StockPrice4,
    StockPrice5, StockGovernmentTaxRate, AcCostingMethodID, StockBarcode, AcStockBrandID, AcStockCategoryID, AcStockGroupID, AcStockColorID, AcStockSizeID, AcStockUDGroup1ID, AcStockUDGroup2ID,
    AcStockUDGroup3ID, StockIsNotAllowDiscount, StockIsActive, StockIsOpenPrice, StockIsWeightItem, StockNotes, CreateBy, CreateDate, EditBy, EditDate, Stamp)
Select @AcCompanyID, StockID, Uom, IsNull(NullIf(UomDescription, ''), 'NA'), Description1, Conversion_Rate, IsNull(Cost, 0), IsNull(Price1, 0), IsNull(Price2, 0), IsNull(Price3, 0), IsNull(Price4, 0),
    IsNull(Price5, 0), IsNull(Tax, 0), Case CostingMethod When 'Standard' Then 'FIXED COST' When 'Most Recent' Then 'MOST RECENT' When 'Average' Then 'WEIGHTED AVERAGE' End,
    Barcode, Brand, Category, Grp, Colour, Sizes, 'NA', 'NA', 'NA', 'N', Active, chPriceExc, IsWeight, Notes, CreateBy, CreateDate, EditBy, EditDate, 0
From Acvw_SmartBizSQLAcStockCompany Where AcObjectID = @AcObjectID
GO
CREATE PROCEDURE pfSyncSQLAcStockLocationAddNewUpdateExists @AcCompanyID nvarchar(50), @AcLocationID nvarchar(50), @AcStockID nvarchar(50), @AcStockUOMID nvarchar(50), @StockPosPrice decimal(18,4),
    @StockIsActiveAtPOS nvarchar(1), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
Delete AcStockLocation Where AcCompanyID = @AcCompanyID And AcLocationID = @AcLocationID And AcStockID = @AcStockID And AcStockUOMID = @AcStockUOMID
Insert Into AcStockLocation (AcCompanyID, AcLocationID, AcStockID, AcStockUOMID, StockPosPrice, StockIsActiveAtPOS, CreateBy, CreateDate, EditBy, EditDate, Stamp)
Values (@AcCompanyID, @AcLocationID, @AcStockID, @AcStockUOMID, @StockPosPrice, @StockIsActiveAtPOS, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp)
GO
-- Download All of one location: its staged prices of this run (@AcObjectID) replace all its prices.
CREATE PROCEDURE pfSyncSQLAcStockLocationDownloadAll @AcCompanyID nvarchar(50), @AcObjectID nvarchar(50), @AcLocationID nvarchar(50) AS
Delete AcStockLocation Where AcCompanyID = @AcCompanyID And AcLocationID = @AcLocationID
Insert Into AcStockLocation (AcCompanyID, AcLocationID, AcStockID, AcStockUOMID, StockPosPrice, StockIsActiveAtPOS, CreateBy, CreateDate, EditBy, EditDate, Stamp)
Select @AcCompanyID, Counter, StockID, Uom, IsNull(PosPrice, 0), Active, CreateBy, CreateDate, EditBy, EditDate, 0 From Acvw_SmartBizSQLAcStockLocation Where AcObjectID = @AcObjectID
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
-- Also read by Deposit Sales (sql90040SyncDepositSales: the payment-code check and the payment select): a company's
-- GL account for each payment code ("GL Payment Mapping").
CREATE TABLE AcGLPaymentMapping (AcCompanyID nvarchar(50) NOT NULL, AcPaymentCode nvarchar(50) NOT NULL, GLCode nvarchar(50),
    PRIMARY KEY (AcCompanyID, AcPaymentCode))
GO
-- The job numbers of a location, which the client socket copies into its POS database's AcJob.
CREATE TABLE AcLocationJobAs (AcLocationID nvarchar(50) NOT NULL, JobNo nvarchar(50) NOT NULL, CreateBy nvarchar(50), CreateDate datetime,
    PRIMARY KEY (AcLocationID, JobNo))
GO
-- A company's cash sales, with their items and payments, in the columns of the POS upload (Counter is the location);
-- dates and numbers the upload converts default to 1900-01-01 and 0. A sale is confirmed (posted by a client socket)
-- once AcConfirmSalesCSMConfirm holds it, with the posted document's number as RefNo.
CREATE TABLE AcConfirmSalesCSM (
    AcCompanyID nvarchar(50), DocumentNo nvarchar(50) NOT NULL, CardID nvarchar(100),
    DocumentDate datetime DEFAULT '1900-01-01 00:00:00.000', SalesPerson nvarchar(100), Area nvarchar(100),
    ShipVia nvarchar(100), ShipAttention nvarchar(100), ShipAddress1 nvarchar(100), ShipAddress2 nvarchar(100),
    ShipAddress3 nvarchar(100), ShipAddress4 nvarchar(100), ShipTel1 nvarchar(100), ShipTel2 nvarchar(100),
    Amount decimal(18,4) DEFAULT 0, Discount decimal(18,4) DEFAULT 0, Tax decimal(18,4) DEFAULT 0,
    Remark nvarchar(100), JobNo nvarchar(100), ControlAccount nvarchar(100), ControlDepartment nvarchar(100),
    DiscountAccount nvarchar(100), DiscountDepartment nvarchar(100), TaxAccount nvarchar(100),
    TaxDepartment nvarchar(100), TrxDate datetime DEFAULT '1900-01-01 00:00:00.000', CreateBy nvarchar(100),
    CreateDate datetime DEFAULT '1900-01-01 00:00:00.000', EditBy nvarchar(100),
    EditDate datetime DEFAULT '1900-01-01 00:00:00.000', Counter nvarchar(100), Mirror_Front nvarchar(100),
    Mirror_Side1 nvarchar(100), Mirror_Side2 nvarchar(100), Mirror_Side3 nvarchar(100), Mirror_Back nvarchar(100),
    Mirror_7Half nvarchar(100), Mirror_Other nvarchar(100), Install_Front_By nvarchar(100),
    Install_Side1_By nvarchar(100), Install_Side2_By nvarchar(100), Install_Side3_By nvarchar(100),
    Install_Back_By nvarchar(100), Install_7Half_By nvarchar(100), Install_Other_By nvarchar(100),
    Mechanic nvarchar(100), NewMileage decimal(18,4) DEFAULT 0, LastMileage decimal(18,4) DEFAULT 0,
    SalesOrder nvarchar(100), Package nvarchar(100), Card decimal(18,4) DEFAULT 0, CardAccount nvarchar(100),
    BankCharges decimal(18,4) DEFAULT 0, BankChargesAcc nvarchar(100), Cash decimal(18,4) DEFAULT 0,
    Other decimal(18,4) DEFAULT 0, OtherAccount nvarchar(100), DepositDate datetime DEFAULT '1900-01-01 00:00:00.000',
    ReceiptNo nvarchar(100), Deposit decimal(18,4) DEFAULT 0, CashDepartment nvarchar(100), CashRemark nvarchar(100),
    CardDepartment nvarchar(100), CardRemark nvarchar(100), OtherDepartment nvarchar(100), OtherRemark nvarchar(100),
    BankChargesDept nvarchar(100), BankChargesRemark nvarchar(100), ServiceID nvarchar(100),
    ServiceDesc nvarchar(100), TableNo nvarchar(100), POSCash decimal(18,4) DEFAULT 0, Terminal nvarchar(100),
    Cashier nvarchar(100), TotalQty decimal(18,4) DEFAULT 0, IsHold nvarchar(100), Tax1 decimal(18,4) DEFAULT 0,
    Tax1Account nvarchar(100), Tax1Department nvarchar(100), BankChargesType nvarchar(100), ReceiptType nvarchar(100),
    AllowPoint nvarchar(100), Point1 decimal(18,4) DEFAULT 0, Point2 decimal(18,4) DEFAULT 0,
    Point3 decimal(18,4) DEFAULT 0, PointMethod nvarchar(100),
    CollectionDate datetime DEFAULT '1900-01-01 00:00:00.000', Points decimal(18,4) DEFAULT 0,
    PointAmount decimal(18,4) DEFAULT 0, Currency nvarchar(100), ExchangeRate decimal(18,4) DEFAULT 0,
    IsPOS nvarchar(100), ExcludeDiscount nvarchar(100), Void nvarchar(100), CreditTermLogin nvarchar(100),
    ControlComm decimal(18,4) DEFAULT 0, CardComm decimal(18,4) DEFAULT 0, OtherComm decimal(18,4) DEFAULT 0,
    Change decimal(18,4) DEFAULT 0, OtherBalAcc nvarchar(100), OtherBalDept nvarchar(100),
    VatDate datetime DEFAULT '1900-01-01 00:00:00.000', VatTrxDate datetime DEFAULT '1900-01-01 00:00:00.000',
    IsEnableVat nvarchar(100), IsVatInclude nvarchar(100), VatType nvarchar(100), VatRate decimal(18,4) DEFAULT 0,
    ApprovalCode nvarchar(100), CardType nvarchar(100), SupervisorLogin nvarchar(100),
    DocumentTime datetime DEFAULT '1900-01-01 00:00:00.000', CardNo nvarchar(100),
    OtherBalance decimal(18,4) DEFAULT 0, Point4 decimal(18,4) DEFAULT 0, VoidLogin nvarchar(100),
    DiscountLogin nvarchar(100), HandPhone nvarchar(100), VoucherAccount nvarchar(100),
    VoucherDepartment nvarchar(100), Voucher decimal(18,4) DEFAULT 0, VoucherRemark nvarchar(100),
    CouponAccount nvarchar(100), CouponDepartment nvarchar(100), Coupon decimal(18,4) DEFAULT 0,
    CouponRemark nvarchar(100), IsMemDay nvarchar(100), IsMemBonus nvarchar(100), sAllowGST nvarchar(100),
    fGSTAmt decimal(18,4) DEFAULT 0, fGSTRate decimal(18,4) DEFAULT 0, GSTAcc nvarchar(100), GSTDept nvarchar(100),
    DeleteLogin nvarchar(100), fLocalGSTAmt decimal(18,4) DEFAULT 0, IsOnlineVOC nvarchar(100),
    IsRoundCents nvarchar(100), RoundAmt decimal(18,4) DEFAULT 0, RoundDept nvarchar(100), RoundAcc nvarchar(100),
    RefundReceiptNo nvarchar(100), IsGstReg nvarchar(100), IsGstPrice nvarchar(100), CentsAdj decimal(18,4) DEFAULT 0,
    LocalCentsAdj decimal(18,4) DEFAULT 0, fGstAdj decimal(18,4) DEFAULT 0, fLocalGstAdj decimal(18,4) DEFAULT 0,
    IsIntegrate nvarchar(100), DepositNo nvarchar(100), IsCheque nvarchar(100), IsExportCSV nvarchar(100),
    fGSTAmtExc decimal(18,4) DEFAULT 0, fLocalGSTAmtExc decimal(18,4) DEFAULT 0, IsImpExp nvarchar(100),
    IsCapGoods nvarchar(100), Tax1fGSTAmt decimal(18,4) DEFAULT 0, Tax1WGST decimal(18,4) DEFAULT 0,
    Tax1WOGST decimal(18,4) DEFAULT 0, IsTax1CompoundTax nvarchar(100), Tax1AcGstTaxCode nvarchar(100),
    PRIMARY KEY (DocumentNo))
GO
CREATE TABLE AcConfirmSalesCSD (
    DocumentNo nvarchar(50) NOT NULL, ItemNo decimal(18,4) DEFAULT 0, StockID nvarchar(100),
    Qty decimal(18,4) DEFAULT 0, Cost decimal(18,4) DEFAULT 0, Price decimal(18,4) DEFAULT 0,
    Discount decimal(18,4) DEFAULT 0, Notes nvarchar(100), Account nvarchar(100), Department nvarchar(100),
    CreateBy nvarchar(100), CreateDate datetime DEFAULT '1900-01-01 00:00:00.000', EditBy nvarchar(100),
    EditDate datetime DEFAULT '1900-01-01 00:00:00.000', Discount1 decimal(18,4) DEFAULT 0,
    Discount2 decimal(18,4) DEFAULT 0, CalTax decimal(18,4) DEFAULT 0, Mechanic1 nvarchar(100),
    Commission1 decimal(18,4) DEFAULT 0, Mechanic2 nvarchar(100), Commission2 decimal(18,4) DEFAULT 0,
    UOM nvarchar(100), BaseUom nvarchar(100), Operator nvarchar(100), Conversion_Rate decimal(18,4) DEFAULT 0,
    UomQty decimal(18,4) DEFAULT 0, MatchType nvarchar(100), MatchDocument nvarchar(100),
    Item decimal(18,4) DEFAULT 0, JobNo nvarchar(100), FOC nvarchar(100), StkPoint1 decimal(18,4) DEFAULT 0,
    StkPoint2 decimal(18,4) DEFAULT 0, StkPoint3 decimal(18,4) DEFAULT 0, StkPointMethod nvarchar(100),
    IsWeight nvarchar(100), MixID nvarchar(100), BatchNo nvarchar(100),
    ExpiryDate datetime DEFAULT '1900-01-01 00:00:00.000', IsPwp nvarchar(100), IsFreeOne nvarchar(100),
    MinPriceLogin nvarchar(100), PriceCommissionRate decimal(18,4) DEFAULT 0, TradeIn nvarchar(100),
    RefNo nvarchar(100), Brand nvarchar(100), ItemCardComm decimal(18,4) DEFAULT 0,
    OriginalCost decimal(18,4) DEFAULT 0, ISBN nvarchar(100), StkCurrency nvarchar(100),
    StkRate decimal(18,4) DEFAULT 0, ForeignPrice decimal(18,4) DEFAULT 0, GWeight decimal(18,4) DEFAULT 0,
    ItemAmount decimal(18,4) DEFAULT 0, ItemTotal decimal(18,4) DEFAULT 0, NegativeQtyLogin nvarchar(100),
    RHeight decimal(18,4) DEFAULT 0, RWidth decimal(18,4) DEFAULT 0, RPrice decimal(18,4) DEFAULT 0,
    RSquare nvarchar(100), StkPoint4 decimal(18,4) DEFAULT 0, StkPoints decimal(18,4) DEFAULT 0,
    StkPointAmt decimal(18,4) DEFAULT 0, IsWeightItem nvarchar(100), IsVoid nvarchar(100), Package nvarchar(100),
    PackageItemNo decimal(18,4) DEFAULT 0, DiscountLogin nvarchar(100), RecNo nvarchar(100),
    FirstCost decimal(18,4) DEFAULT 0, RowNo decimal(18,4) DEFAULT 0, MinimumPrice decimal(18,4) DEFAULT 0,
    PromoType nvarchar(100), SmCode nvarchar(100), IsMemDisc nvarchar(100), BonusRate decimal(18,4) DEFAULT 0,
    fGSTAmt decimal(18,4) DEFAULT 0, sIsGSTCom nvarchar(100), ChgPriceLogin nvarchar(100),
    MaxDiscPercD decimal(18,4) DEFAULT 0, SuperDiscount decimal(18,4) DEFAULT 0,
    SuperDiscountPerc decimal(18,4) DEFAULT 0, fLocalGSTAmt decimal(18,4) DEFAULT 0, MaxDiscD decimal(18,4) DEFAULT 0,
    GSTAccD nvarchar(100), GSTRateD decimal(18,4) DEFAULT 0, GSTDeptD nvarchar(100),
    PriceInput decimal(18,4) DEFAULT 0, PriceWGST decimal(18,4) DEFAULT 0, PriceWOGST decimal(18,4) DEFAULT 0,
    DiscWGST decimal(18,4) DEFAULT 0, DiscWOGST decimal(18,4) DEFAULT 0, ItemTotalWGST decimal(18,4) DEFAULT 0,
    IsZeroPriceTradeIn nvarchar(100), IsSerialNoFrTradeIn nvarchar(100), sIsGSTItem nvarchar(100),
    AcGstTaxCode nvarchar(100), IsGSTTaxExc nvarchar(100), PRIMARY KEY (DocumentNo, ItemNo))
GO
CREATE TABLE AcConfirmSalesCSMPayment (
    DocumentNo nvarchar(50) NOT NULL, ItemNo decimal(18,4) DEFAULT 0, AcPaymentCode nvarchar(100),
    Amount decimal(18,4) DEFAULT 0, CardNo nvarchar(100), ApprovalCode nvarchar(100),
    BankCharges decimal(18,4) DEFAULT 0, BankName nvarchar(100), CardName nvarchar(100), PaymentType nvarchar(100),
    PRIMARY KEY (DocumentNo, ItemNo))
GO
CREATE TABLE AcConfirmSalesCSMConfirm (DocumentNo nvarchar(50) NOT NULL PRIMARY KEY, RefNo nvarchar(50), CreateBy nvarchar(50),
    CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
GO
-- A day of a location's sales confirmed in i-Center for manual posting; IsSync is Y once a client socket posted it.
CREATE TABLE AcConfirmSalesM (AcConfirmSalesMID nvarchar(50) NOT NULL PRIMARY KEY, AcCompanyID nvarchar(50), AcLocationID nvarchar(50),
    TransactionDate datetime, IsSync nvarchar(1) DEFAULT 'N')
GO
-- Sales a POS left incomplete, to be checked in the POS database, and those already handed to it.
CREATE TABLE AcCSMIncomplete (DocumentNo nvarchar(50) NOT NULL PRIMARY KEY, AcCompanyID nvarchar(50), RefDocNo nvarchar(50),
    DocumentDate datetime, AcPersonalID nvarchar(50), AcSalesmanID nvarchar(50), AcCustomerID nvarchar(50), AcLocationID nvarchar(50),
    AcTerminalID nvarchar(50))
CREATE TABLE AcCSDIncomplete (DocumentNo nvarchar(50) NOT NULL, ItemNo int NOT NULL, AcStockID nvarchar(50), StockBarcode nvarchar(50),
    ItemNotes nvarchar(100), AcStockUOMID nvarchar(20), ItemQuantity decimal(18,4), ItemPrice decimal(18,4),
    ItemDiscountAmount decimal(18,4), ItemAmount decimal(18,4), ItemTotal decimal(18,4), PRIMARY KEY (DocumentNo, ItemNo))
CREATE TABLE AcCSMIncompleteConfirm (DocumentNo nvarchar(50) NOT NULL PRIMARY KEY, RefNo nvarchar(50), CreateBy nvarchar(50),
    CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Stamp int)
GO
-- The payment codes of the company's unposted sales (manual: of the days confirmed and not yet posted) that
-- AcGLPaymentMapping does not map.
CREATE PROCEDURE pfSyncSQLSalesManualAcPaymentCodeCheck @AcCompanyID nvarchar(50), @AcClientSocketSQLID nvarchar(50) AS
Select Distinct p.AcPaymentCode From AcConfirmSalesCSMPayment p Join AcConfirmSalesCSM h On h.DocumentNo = p.DocumentNo
    Join AcConfirmSalesM m On m.AcCompanyID = h.AcCompanyID And m.AcLocationID = h.Counter And m.TransactionDate = h.DocumentDate
Where h.AcCompanyID = @AcCompanyID And IsNull(m.IsSync, 'N') <> 'Y'
    And Not Exists (Select 1 From AcConfirmSalesCSMConfirm c Where c.DocumentNo = h.DocumentNo)
    And Not Exists (Select 1 From AcGLPaymentMapping g Where g.AcCompanyID = h.AcCompanyID And g.AcPaymentCode = p.AcPaymentCode)
GO
CREATE PROCEDURE pfSyncSQLSalesAutoAcPaymentCodeCheck @AcCompanyID nvarchar(50), @AcClientSocketSQLID nvarchar(50) AS
Select Distinct p.AcPaymentCode From AcConfirmSalesCSMPayment p Join AcConfirmSalesCSM h On h.DocumentNo = p.DocumentNo
Where h.AcCompanyID = @AcCompanyID
    And Not Exists (Select 1 From AcConfirmSalesCSMConfirm c Where c.DocumentNo = h.DocumentNo)
    And Not Exists (Select 1 From AcGLPaymentMapping g Where g.AcCompanyID = h.AcCompanyID And g.AcPaymentCode = p.AcPaymentCode)
GO
CREATE PROCEDURE pfSyncSQLAcConfirmSalesMSelect @AcCompanyID nvarchar(50), @AcClientSocketSQLID nvarchar(50) AS
Select AcConfirmSalesMID, TransactionDate, AcLocationID From AcConfirmSalesM
Where AcCompanyID = @AcCompanyID And IsNull(IsSync, 'N') <> 'Y' Order By TransactionDate, AcLocationID
GO
-- Auto posting: the days and locations, or the sales, not yet confirmed.
CREATE PROCEDURE pfSyncSQLPostSalesAcCsmToConfirmSelectAsSummary @AcCompanyID nvarchar(50), @AcClientSocketSQLID nvarchar(50) AS
Select DocumentDate, Counter As AcLocationID From AcConfirmSalesCSM h Where AcCompanyID = @AcCompanyID
    And Not Exists (Select 1 From AcConfirmSalesCSMConfirm c Where c.DocumentNo = h.DocumentNo)
Group By DocumentDate, Counter Order By DocumentDate, Counter
GO
CREATE PROCEDURE pfSyncSQLPostSalesAcCsmToConfirmSelect @AcCompanyID nvarchar(50), @AcClientSocketSQLID nvarchar(50) AS
Select DocumentNo From AcConfirmSalesCSM h Where AcCompanyID = @AcCompanyID
    And Not Exists (Select 1 From AcConfirmSalesCSMConfirm c Where c.DocumentNo = h.DocumentNo) Order By DocumentNo
GO
-- The unconfirmed sales of a day and location, which a summary posting confirms.
CREATE PROCEDURE pfSyncSQLPostSalesAcCsmToConfirmSelectAsSummaryEx @DocumentDate datetime, @AcLocationID nvarchar(50) AS
Select DocumentNo From AcConfirmSalesCSM h Where DocumentDate = @DocumentDate And Counter = @AcLocationID
    And Not Exists (Select 1 From AcConfirmSalesCSMConfirm c Where c.DocumentNo = h.DocumentNo) Order By DocumentNo
GO
-- Summary posting: the unconfirmed sales of a day and location as one document, numbered after its first sale, with
-- amounts added up, items added up per stock and unit, payments per payment code.
CREATE PROCEDURE pfSyncSQLPostSalesAcCsmAsSummarySelect @DocumentDate datetime, @AcLocationID nvarchar(50) AS
Select
    Min(DocumentNo) As DocumentNo, Max(CardID) As CardID, DocumentDate, Max(SalesPerson) As SalesPerson,
    Max(Area) As Area, Max(ShipVia) As ShipVia, Max(ShipAttention) As ShipAttention,
    Max(ShipAddress1) As ShipAddress1, Max(ShipAddress2) As ShipAddress2, Max(ShipAddress3) As ShipAddress3,
    Max(ShipAddress4) As ShipAddress4, Max(ShipTel1) As ShipTel1, Max(ShipTel2) As ShipTel2, Sum(Amount) As Amount,
    Sum(Discount) As Discount, Sum(Tax) As Tax, Max(Remark) As Remark, Max(JobNo) As JobNo,
    Max(ControlAccount) As ControlAccount, Max(ControlDepartment) As ControlDepartment,
    Max(DiscountAccount) As DiscountAccount, Max(DiscountDepartment) As DiscountDepartment,
    Max(TaxAccount) As TaxAccount, Max(TaxDepartment) As TaxDepartment, Max(TrxDate) As TrxDate,
    Max(CreateBy) As CreateBy, Max(CreateDate) As CreateDate, Max(EditBy) As EditBy, Max(EditDate) As EditDate,
    Counter, Max(Mirror_Front) As Mirror_Front, Max(Mirror_Side1) As Mirror_Side1, Max(Mirror_Side2) As Mirror_Side2,
    Max(Mirror_Side3) As Mirror_Side3, Max(Mirror_Back) As Mirror_Back, Max(Mirror_7Half) As Mirror_7Half,
    Max(Mirror_Other) As Mirror_Other, Max(Install_Front_By) As Install_Front_By,
    Max(Install_Side1_By) As Install_Side1_By, Max(Install_Side2_By) As Install_Side2_By,
    Max(Install_Side3_By) As Install_Side3_By, Max(Install_Back_By) As Install_Back_By,
    Max(Install_7Half_By) As Install_7Half_By, Max(Install_Other_By) As Install_Other_By, Max(Mechanic) As Mechanic,
    Max(NewMileage) As NewMileage, Max(LastMileage) As LastMileage, Max(SalesOrder) As SalesOrder,
    Max(Package) As Package, Sum(Card) As Card, Max(CardAccount) As CardAccount, Sum(BankCharges) As BankCharges,
    Max(BankChargesAcc) As BankChargesAcc, Sum(Cash) As Cash, Sum(Other) As Other, Max(OtherAccount) As OtherAccount,
    Max(DepositDate) As DepositDate, Max(ReceiptNo) As ReceiptNo, Sum(Deposit) As Deposit,
    Max(CashDepartment) As CashDepartment, Max(CashRemark) As CashRemark, Max(CardDepartment) As CardDepartment,
    Max(CardRemark) As CardRemark, Max(OtherDepartment) As OtherDepartment, Max(OtherRemark) As OtherRemark,
    Max(BankChargesDept) As BankChargesDept, Max(BankChargesRemark) As BankChargesRemark, Max(ServiceID) As ServiceID,
    Max(ServiceDesc) As ServiceDesc, Max(TableNo) As TableNo, Sum(POSCash) As POSCash, Max(Terminal) As Terminal,
    Max(Cashier) As Cashier, Sum(TotalQty) As TotalQty, Max(IsHold) As IsHold, Sum(Tax1) As Tax1,
    Max(Tax1Account) As Tax1Account, Max(Tax1Department) As Tax1Department, Max(BankChargesType) As BankChargesType,
    Max(ReceiptType) As ReceiptType, Max(AllowPoint) As AllowPoint, Sum(Point1) As Point1, Sum(Point2) As Point2,
    Sum(Point3) As Point3, Max(PointMethod) As PointMethod, Max(CollectionDate) As CollectionDate,
    Sum(Points) As Points, Sum(PointAmount) As PointAmount, Max(Currency) As Currency,
    Max(ExchangeRate) As ExchangeRate, Max(IsPOS) As IsPOS, Max(ExcludeDiscount) As ExcludeDiscount,
    Max(Void) As Void, Max(CreditTermLogin) As CreditTermLogin, Sum(ControlComm) As ControlComm,
    Sum(CardComm) As CardComm, Sum(OtherComm) As OtherComm, Sum(Change) As Change, Max(OtherBalAcc) As OtherBalAcc,
    Max(OtherBalDept) As OtherBalDept, Max(VatDate) As VatDate, Max(VatTrxDate) As VatTrxDate,
    Max(IsEnableVat) As IsEnableVat, Max(IsVatInclude) As IsVatInclude, Max(VatType) As VatType,
    Max(VatRate) As VatRate, Max(ApprovalCode) As ApprovalCode, Max(CardType) As CardType,
    Max(SupervisorLogin) As SupervisorLogin, Max(DocumentTime) As DocumentTime, Max(CardNo) As CardNo,
    Sum(OtherBalance) As OtherBalance, Sum(Point4) As Point4, Max(VoidLogin) As VoidLogin,
    Max(DiscountLogin) As DiscountLogin, Max(HandPhone) As HandPhone, Max(VoucherAccount) As VoucherAccount,
    Max(VoucherDepartment) As VoucherDepartment, Sum(Voucher) As Voucher, Max(VoucherRemark) As VoucherRemark,
    Max(CouponAccount) As CouponAccount, Max(CouponDepartment) As CouponDepartment, Sum(Coupon) As Coupon,
    Max(CouponRemark) As CouponRemark, Max(IsMemDay) As IsMemDay, Max(IsMemBonus) As IsMemBonus,
    Max(sAllowGST) As sAllowGST, Sum(fGSTAmt) As fGSTAmt, Max(fGSTRate) As fGSTRate, Max(GSTAcc) As GSTAcc,
    Max(GSTDept) As GSTDept, Max(DeleteLogin) As DeleteLogin, Sum(fLocalGSTAmt) As fLocalGSTAmt,
    Max(IsOnlineVOC) As IsOnlineVOC, Max(IsRoundCents) As IsRoundCents, Sum(RoundAmt) As RoundAmt,
    Max(RoundDept) As RoundDept, Max(RoundAcc) As RoundAcc, Max(RefundReceiptNo) As RefundReceiptNo,
    Max(IsGstReg) As IsGstReg, Max(IsGstPrice) As IsGstPrice, Sum(CentsAdj) As CentsAdj,
    Sum(LocalCentsAdj) As LocalCentsAdj, Sum(fGstAdj) As fGstAdj, Sum(fLocalGstAdj) As fLocalGstAdj,
    Max(IsIntegrate) As IsIntegrate, Max(DepositNo) As DepositNo, Max(IsCheque) As IsCheque,
    Max(IsExportCSV) As IsExportCSV, Sum(fGSTAmtExc) As fGSTAmtExc, Sum(fLocalGSTAmtExc) As fLocalGSTAmtExc,
    Max(IsImpExp) As IsImpExp, Max(IsCapGoods) As IsCapGoods, Sum(Tax1fGSTAmt) As Tax1fGSTAmt,
    Sum(Tax1WGST) As Tax1WGST, Sum(Tax1WOGST) As Tax1WOGST, Max(IsTax1CompoundTax) As IsTax1CompoundTax,
    Max(Tax1AcGstTaxCode) As Tax1AcGstTaxCode
From AcConfirmSalesCSM h Where DocumentDate = @DocumentDate And Counter = @AcLocationID
    And Not Exists (Select 1 From AcConfirmSalesCSMConfirm c Where c.DocumentNo = h.DocumentNo)
Group By DocumentDate, Counter
GO
CREATE PROCEDURE pfSyncSQLPostSalesAcCsdAsSummarySelect @DocumentDate datetime, @AcLocationID nvarchar(50) AS
Select
    Min(Min(h.DocumentNo)) Over () As DocumentNo, Row_Number() Over (Order By d.StockID, d.UOM) As ItemNo, d.StockID,
    Sum(d.Qty) As Qty, Max(d.Cost) As Cost, Max(d.Price) As Price, Sum(d.Discount) As Discount, Max(d.Notes) As Notes,
    Max(d.Account) As Account, Max(d.Department) As Department, Max(d.CreateBy) As CreateBy,
    Max(d.CreateDate) As CreateDate, Max(d.EditBy) As EditBy, Max(d.EditDate) As EditDate,
    Max(d.Discount1) As Discount1, Max(d.Discount2) As Discount2, Sum(d.CalTax) As CalTax,
    Max(d.Mechanic1) As Mechanic1, Sum(d.Commission1) As Commission1, Max(d.Mechanic2) As Mechanic2,
    Sum(d.Commission2) As Commission2, d.UOM, Max(d.BaseUom) As BaseUom, Max(d.Operator) As Operator,
    Max(d.Conversion_Rate) As Conversion_Rate, Sum(d.UomQty) As UomQty, Max(d.MatchType) As MatchType,
    Max(d.MatchDocument) As MatchDocument, Max(d.Item) As Item, Max(d.JobNo) As JobNo, Max(d.FOC) As FOC,
    Sum(d.StkPoint1) As StkPoint1, Sum(d.StkPoint2) As StkPoint2, Sum(d.StkPoint3) As StkPoint3,
    Max(d.StkPointMethod) As StkPointMethod, Max(d.IsWeight) As IsWeight, Max(d.MixID) As MixID,
    Max(d.BatchNo) As BatchNo, Max(d.ExpiryDate) As ExpiryDate, Max(d.IsPwp) As IsPwp, Max(d.IsFreeOne) As IsFreeOne,
    Max(d.MinPriceLogin) As MinPriceLogin, Max(d.PriceCommissionRate) As PriceCommissionRate,
    Max(d.TradeIn) As TradeIn, Max(d.RefNo) As RefNo, Max(d.Brand) As Brand, Max(d.ItemCardComm) As ItemCardComm,
    Max(d.OriginalCost) As OriginalCost, Max(d.ISBN) As ISBN, Max(d.StkCurrency) As StkCurrency,
    Max(d.StkRate) As StkRate, Max(d.ForeignPrice) As ForeignPrice, Sum(d.GWeight) As GWeight,
    Sum(d.ItemAmount) As ItemAmount, Sum(d.ItemTotal) As ItemTotal, Max(d.NegativeQtyLogin) As NegativeQtyLogin,
    Max(d.RHeight) As RHeight, Max(d.RWidth) As RWidth, Max(d.RPrice) As RPrice, Max(d.RSquare) As RSquare,
    Sum(d.StkPoint4) As StkPoint4, Sum(d.StkPoints) As StkPoints, Sum(d.StkPointAmt) As StkPointAmt,
    Max(d.IsWeightItem) As IsWeightItem, Max(d.IsVoid) As IsVoid, Max(d.Package) As Package,
    Max(d.PackageItemNo) As PackageItemNo, Max(d.DiscountLogin) As DiscountLogin, Null As RecNo,
    Max(d.FirstCost) As FirstCost, Max(d.RowNo) As RowNo, Max(d.MinimumPrice) As MinimumPrice,
    Max(d.PromoType) As PromoType, Max(d.SmCode) As SmCode, Max(d.IsMemDisc) As IsMemDisc,
    Max(d.BonusRate) As BonusRate, Sum(d.fGSTAmt) As fGSTAmt, Max(d.sIsGSTCom) As sIsGSTCom,
    Max(d.ChgPriceLogin) As ChgPriceLogin, Max(d.MaxDiscPercD) As MaxDiscPercD, Sum(d.SuperDiscount) As SuperDiscount,
    Max(d.SuperDiscountPerc) As SuperDiscountPerc, Sum(d.fLocalGSTAmt) As fLocalGSTAmt, Max(d.MaxDiscD) As MaxDiscD,
    Max(d.GSTAccD) As GSTAccD, Max(d.GSTRateD) As GSTRateD, Max(d.GSTDeptD) As GSTDeptD,
    Max(d.PriceInput) As PriceInput, Max(d.PriceWGST) As PriceWGST, Max(d.PriceWOGST) As PriceWOGST,
    Sum(d.DiscWGST) As DiscWGST, Sum(d.DiscWOGST) As DiscWOGST, Sum(d.ItemTotalWGST) As ItemTotalWGST,
    Max(d.IsZeroPriceTradeIn) As IsZeroPriceTradeIn, Max(d.IsSerialNoFrTradeIn) As IsSerialNoFrTradeIn,
    Max(d.sIsGSTItem) As sIsGSTItem, Max(d.AcGstTaxCode) As AcGstTaxCode, Max(d.IsGSTTaxExc) As IsGSTTaxExc
From AcConfirmSalesCSD d Join AcConfirmSalesCSM h On h.DocumentNo = d.DocumentNo
Where h.DocumentDate = @DocumentDate And h.Counter = @AcLocationID
    And Not Exists (Select 1 From AcConfirmSalesCSMConfirm c Where c.DocumentNo = h.DocumentNo)
Group By d.StockID, d.UOM
GO
CREATE PROCEDURE pfSyncSQLPostSalesAcCsmPaymentAsSummarySelect @DocumentDate datetime, @AcLocationID nvarchar(50) AS
Select Min(Min(h.DocumentNo)) Over () As DocumentNo, Row_Number() Over (Order By p.AcPaymentCode) As ItemNo, p.AcPaymentCode,
    Sum(p.Amount) As Amount, Max(p.CardNo) As CardNo, Max(p.ApprovalCode) As ApprovalCode, Sum(p.BankCharges) As BankCharges,
    Max(p.BankName) As BankName, Max(p.CardName) As CardName, Max(p.PaymentType) As PaymentType, g.GLCode
From AcConfirmSalesCSMPayment p Join AcConfirmSalesCSM h On h.DocumentNo = p.DocumentNo
    Left Join AcGLPaymentMapping g On g.AcCompanyID = h.AcCompanyID And g.AcPaymentCode = p.AcPaymentCode
Where h.DocumentDate = @DocumentDate And h.Counter = @AcLocationID
    And Not Exists (Select 1 From AcConfirmSalesCSMConfirm c Where c.DocumentNo = h.DocumentNo)
Group By p.AcPaymentCode, g.GLCode
GO
-- Detail posting: each unconfirmed sale of a day and location, or one sale, with its items and payments.
CREATE PROCEDURE pfSyncSQLPostSalesAcCsmAsDetailSelect @DocumentDate datetime, @AcLocationID nvarchar(50) AS
Select * From AcConfirmSalesCSM h Where DocumentDate = @DocumentDate And Counter = @AcLocationID
    And Not Exists (Select 1 From AcConfirmSalesCSMConfirm c Where c.DocumentNo = h.DocumentNo) Order By DocumentNo
GO
CREATE PROCEDURE pfSyncSQLPostSalesAcCsmAsDetailAutoSelect @DocumentNo nvarchar(50) AS
Select * From AcConfirmSalesCSM Where DocumentNo = @DocumentNo
GO
CREATE PROCEDURE pfSyncSQLPostSalesAcCsdAsDetailSelect @DocumentNo nvarchar(50) AS
Select * From AcConfirmSalesCSD Where DocumentNo = @DocumentNo Order By ItemNo
GO
-- A payment's GLCode is its payment code's mapping.
CREATE PROCEDURE pfSyncSQLPostSalesAcCsmPaymentAsDetailSelect @DocumentNo nvarchar(50) AS
Select p.*, g.GLCode From AcConfirmSalesCSMPayment p Join AcConfirmSalesCSM h On h.DocumentNo = p.DocumentNo
    Left Join AcGLPaymentMapping g On g.AcCompanyID = h.AcCompanyID And g.AcPaymentCode = p.AcPaymentCode
Where p.DocumentNo = @DocumentNo Order By p.ItemNo
GO
CREATE PROCEDURE pfSyncSQLPostSalesAcCsmConfirm @DocumentNo nvarchar(50), @RefNo nvarchar(50), @CreateBy nvarchar(50), @CreateDate datetime,
    @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
Insert Into AcConfirmSalesCSMConfirm Values (@DocumentNo, @RefNo, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp)
GO

-- ==== Member Point Posting and ReSync Member Point (sql90020SyncMemberPoint, sql90060ReSyncMemberPoint) ====
-- A company's member points, one row per customer and day, and the days already posted to a POS (per customer).
CREATE TABLE AcMemberPoint (AcCompanyID nvarchar(50), AcCustomerID nvarchar(50), MemberNo nvarchar(50), DocumentDate datetime,
    PointMethod nvarchar(20), PointCollect decimal(18,4))
GO
CREATE TABLE AcMemberPointConfirm (AcCustomerID nvarchar(50) NOT NULL, DocumentDate datetime NOT NULL, RefNo nvarchar(50), PRIMARY KEY (AcCustomerID, DocumentDate))
GO
-- Each customer's point balance in the POS before the cut-off date (ReSyncMemberPoint).
CREATE TABLE AcCustomerSQLPointBalance (AcCompanyID nvarchar(50) NOT NULL, AcCustomerID nvarchar(50) NOT NULL, Point float, EditDate datetime,
    PRIMARY KEY (AcCompanyID, AcCustomerID))
GO
CREATE PROCEDURE pfSyncSQLMemberPointSelectDateForPosting @AcClientSocketSQLID nvarchar(50) AS
Select Distinct p.DocumentDate From AcMemberPoint p Join AcClientSocketSQL s On s.AcCompanyID = p.AcCompanyID
Where s.AcClientSocketSQLID = @AcClientSocketSQLID And Not Exists (Select 1 From AcMemberPointConfirm c Where c.AcCustomerID = p.AcCustomerID And c.DocumentDate = p.DocumentDate)
Order By p.DocumentDate
GO
CREATE PROCEDURE pfSyncSQLMemberPointSelectTransaction @TransactionDate datetime, @AcClientSocketSQLID nvarchar(50) AS
Select p.AcCustomerID, p.MemberNo, p.PointMethod, p.PointCollect From AcMemberPoint p Join AcClientSocketSQL s On s.AcCompanyID = p.AcCompanyID
Where s.AcClientSocketSQLID = @AcClientSocketSQLID And p.DocumentDate = @TransactionDate
    And Not Exists (Select 1 From AcMemberPointConfirm c Where c.AcCustomerID = p.AcCustomerID And c.DocumentDate = p.DocumentDate)
Order By p.AcCustomerID
GO
CREATE PROCEDURE pfSyncSQLAcMemberPointConfirmAddNewUpdateExists @AcCustomerID nvarchar(50), @DocumentDate datetime, @RefNo nvarchar(50) AS
IF EXISTS (Select 1 From AcMemberPointConfirm Where AcCustomerID = @AcCustomerID And DocumentDate = @DocumentDate)
    Update AcMemberPointConfirm Set RefNo = @RefNo Where AcCustomerID = @AcCustomerID And DocumentDate = @DocumentDate
ELSE
    Insert Into AcMemberPointConfirm (AcCustomerID, DocumentDate, RefNo) Values (@AcCustomerID, @DocumentDate, @RefNo)
GO
-- @Point comes as text: empty for a card with no points before the cut-off (NULL here).
CREATE PROCEDURE pfSyncSQLAcCustomerSQLPointBalanceAddNewUpdateExists @AcCompanyID nvarchar(50), @AcCustomerID nvarchar(50), @Point float AS
IF EXISTS (Select 1 From AcCustomerSQLPointBalance Where AcCompanyID = @AcCompanyID And AcCustomerID = @AcCustomerID)
    Update AcCustomerSQLPointBalance Set Point = @Point, EditDate = GetDate() Where AcCompanyID = @AcCompanyID And AcCustomerID = @AcCustomerID
ELSE
    Insert Into AcCustomerSQLPointBalance (AcCompanyID, AcCustomerID, Point, EditDate) Values (@AcCompanyID, @AcCustomerID, @Point, GetDate())
GO
-- Sets the point balance of every customer (@IsAllCustomer = 'Y') or of one from its POS balance.
CREATE PROCEDURE pfAcCustomerPointRecalculate @IsAllCustomer nvarchar(1), @AcCustomerID nvarchar(50) AS
Update AcCustomer Set MemberPointBalance = (Select IsNull(b.Point, 0) From AcCustomerSQLPointBalance b Where b.AcCustomerID = AcCustomer.AcCustomerID),
    EditDate = GetDate()
Where (@IsAllCustomer = 'Y' Or AcCustomerID = @AcCustomerID)
    And Exists (Select 1 From AcCustomerSQLPointBalance b Where b.AcCustomerID = AcCustomer.AcCustomerID)
GO

GO

-- ==== Deposit Sales (sql90040SyncDepositSales) ====
-- Deposit documents of a company, with their items and payments; dates and numbers the upload converts default to
-- 1900-01-01 and 0. A document is confirmed (taken by a client socket) once AcCSMDepositConfirm holds it.
CREATE TABLE AcCSMDeposit (
    AcCompanyID nvarchar(50), DocumentNo nvarchar(50) NOT NULL, CardID nvarchar(100),
    DocumentDate datetime DEFAULT '1900-01-01', SalesPerson nvarchar(100), Area nvarchar(100), ShipVia nvarchar(100),
    ShipAttention nvarchar(100), ShipAddress1 nvarchar(100), ShipAddress2 nvarchar(100), ShipAddress3 nvarchar(100),
    ShipAddress4 nvarchar(100), ShipTel1 nvarchar(100), ShipTel2 nvarchar(100), Amount decimal(18,4) DEFAULT 0,
    Discount decimal(18,4) DEFAULT 0, Tax decimal(18,4) DEFAULT 0, Remark nvarchar(100), JobNo nvarchar(100),
    ControlAccount nvarchar(100), ControlDepartment nvarchar(100), DiscountAccount nvarchar(100),
    DiscountDepartment nvarchar(100), TaxAccount nvarchar(100), TaxDepartment nvarchar(100),
    TrxDate datetime DEFAULT '1900-01-01', CreateBy nvarchar(100), CreateDate datetime DEFAULT '1900-01-01',
    EditBy nvarchar(100), EditDate datetime DEFAULT '1900-01-01', Counter nvarchar(100), Mirror_Front nvarchar(100),
    Mirror_Side1 nvarchar(100), Mirror_Side2 nvarchar(100), Mirror_Side3 nvarchar(100), Mirror_Back nvarchar(100),
    Mirror_7Half nvarchar(100), Mirror_Other nvarchar(100), Install_Front_By nvarchar(100),
    Install_Side1_By nvarchar(100), Install_Side2_By nvarchar(100), Install_Side3_By nvarchar(100),
    Install_Back_By nvarchar(100), Install_7Half_By nvarchar(100), Install_Other_By nvarchar(100),
    Mechanic nvarchar(100), NewMileage decimal(18,4) DEFAULT 0, LastMileage decimal(18,4) DEFAULT 0,
    SalesOrder nvarchar(100), Package nvarchar(100), Card decimal(18,4) DEFAULT 0, CardAccount nvarchar(100),
    BankCharges decimal(18,4) DEFAULT 0, BankChargesAcc nvarchar(100), Cash decimal(18,4) DEFAULT 0,
    Other decimal(18,4) DEFAULT 0, OtherAccount nvarchar(100), DepositDate datetime DEFAULT '1900-01-01',
    ReceiptNo nvarchar(100), Deposit decimal(18,4) DEFAULT 0, CashDepartment nvarchar(100), CashRemark nvarchar(100),
    CardDepartment nvarchar(100), CardRemark nvarchar(100), OtherDepartment nvarchar(100), OtherRemark nvarchar(100),
    BankChargesDept nvarchar(100), BankChargesRemark nvarchar(100), ServiceID nvarchar(100), ServiceDesc nvarchar(100),
    TableNo nvarchar(100), POSCash decimal(18,4) DEFAULT 0, Terminal nvarchar(100), Cashier nvarchar(100),
    TotalQty decimal(18,4) DEFAULT 0, IsHold nvarchar(100), Tax1 decimal(18,4) DEFAULT 0, Tax1Account nvarchar(100),
    Tax1Department nvarchar(100), BankChargesType nvarchar(100), ReceiptType nvarchar(100), AllowPoint nvarchar(100),
    Point1 decimal(18,4) DEFAULT 0, Point2 decimal(18,4) DEFAULT 0, Point3 decimal(18,4) DEFAULT 0,
    PointMethod nvarchar(100), CollectionDate datetime DEFAULT '1900-01-01', Points decimal(18,4) DEFAULT 0,
    PointAmount decimal(18,4) DEFAULT 0, Currency nvarchar(100), ExchangeRate decimal(18,4) DEFAULT 0,
    IsPOS nvarchar(100), ExcludeDiscount nvarchar(100), Void nvarchar(100), CreditTermLogin nvarchar(100),
    ControlComm decimal(18,4), CardComm decimal(18,4), OtherComm decimal(18,4), Change decimal(18,4) DEFAULT 0,
    OtherBalAcc nvarchar(100), OtherBalDept nvarchar(100), VatDate datetime DEFAULT '1900-01-01',
    VatTrxDate datetime DEFAULT '1900-01-01', IsEnableVat nvarchar(100), IsVatInclude nvarchar(100),
    VatType nvarchar(100), VatRate decimal(18,4), ApprovalCode nvarchar(100), CardType nvarchar(100),
    SupervisorLogin nvarchar(100), DocumentTime datetime DEFAULT '1900-01-01', CardNo nvarchar(100),
    OtherBalance decimal(18,4) DEFAULT 0, Point4 decimal(18,4) DEFAULT 0, VoidLogin nvarchar(100),
    DiscountLogin nvarchar(100), HandPhone nvarchar(100), VoucherAccount nvarchar(100),
    VoucherDepartment nvarchar(100), Voucher decimal(18,4) DEFAULT 0, VoucherRemark nvarchar(100),
    CouponAccount nvarchar(100), CouponDepartment nvarchar(100), Coupon decimal(18,4) DEFAULT 0,
    CouponRemark nvarchar(100), IsMemDay nvarchar(100), IsMemBonus nvarchar(100), sAllowGST nvarchar(100),
    fGSTAmt decimal(18,4) DEFAULT 0, fGSTRate decimal(18,4) DEFAULT 0, GSTAcc nvarchar(100), GSTDept nvarchar(100),
    DeleteLogin nvarchar(100), fLocalGSTAmt decimal(18,4) DEFAULT 0, IsOnlineVOC nvarchar(100),
    IsRoundCents nvarchar(100), RoundAmt decimal(18,4) DEFAULT 0, RoundDept nvarchar(100), RoundAcc nvarchar(100),
    RefundReceiptNo nvarchar(100), IsGstReg nvarchar(100), IsGstPrice nvarchar(100), CentsAdj decimal(18,4) DEFAULT 0,
    LocalCentsAdj decimal(18,4) DEFAULT 0, fGstAdj decimal(18,4) DEFAULT 0, fLocalGstAdj decimal(18,4) DEFAULT 0,
    IsIntegrate nvarchar(100), DepositNo nvarchar(100), IsCheque nvarchar(100), IsExportCSV nvarchar(100),
    fGSTAmtExc decimal(18,4) DEFAULT 0, fLocalGSTAmtExc decimal(18,4) DEFAULT 0, IsImpExp nvarchar(100),
    IsCapGoods nvarchar(100), Tax1fGSTAmt decimal(18,4) DEFAULT 0, Tax1WGST decimal(18,4) DEFAULT 0,
    Tax1WOGST decimal(18,4) DEFAULT 0, IsTax1CompoundTax nvarchar(100), Tax1AcGstTaxCode nvarchar(100),
    DocumentStatus nvarchar(100), RefNo nvarchar(100), DepositCollectionDate datetime DEFAULT '1900-01-01',
    IsDepositVoid nvarchar(100), DepositRemark nvarchar(100), IsDepositRefund nvarchar(100),
    AmountDepositGSTAmount decimal(18,4) DEFAULT 0, PRIMARY KEY (DocumentNo))
GO
CREATE TABLE AcCSDDeposit (
    DocumentNo nvarchar(50) NOT NULL, ItemNo decimal(18,4) DEFAULT 0, StockID nvarchar(100),
    Qty decimal(18,4) DEFAULT 0, Cost decimal(18,4) DEFAULT 0, Price decimal(18,4) DEFAULT 0,
    Discount decimal(18,4) DEFAULT 0, Notes nvarchar(100), Account nvarchar(100), Department nvarchar(100),
    CreateBy nvarchar(100), CreateDate datetime DEFAULT '1900-01-01', EditBy nvarchar(100),
    EditDate datetime DEFAULT '1900-01-01', Discount1 decimal(18,4) DEFAULT 0, Discount2 decimal(18,4) DEFAULT 0,
    CalTax decimal(18,4) DEFAULT 0, Mechanic1 nvarchar(100), Commission1 decimal(18,4) DEFAULT 0,
    Mechanic2 nvarchar(100), Commission2 decimal(18,4) DEFAULT 0, UOM nvarchar(100), BaseUom nvarchar(100),
    Operator nvarchar(100), Conversion_Rate decimal(18,4) DEFAULT 0, UomQty decimal(18,4) DEFAULT 0,
    MatchType nvarchar(100), MatchDocument nvarchar(100), Item decimal(18,4) DEFAULT 0, JobNo nvarchar(100),
    FOC nvarchar(100), StkPoint1 decimal(18,4) DEFAULT 0, StkPoint2 decimal(18,4) DEFAULT 0,
    StkPoint3 decimal(18,4) DEFAULT 0, StkPointMethod nvarchar(100), IsWeight nvarchar(100), MixID nvarchar(100),
    BatchNo nvarchar(100), ExpiryDate datetime DEFAULT '1900-01-01', IsPwp nvarchar(100), IsFreeOne nvarchar(100),
    MinPriceLogin nvarchar(100), PriceCommissionRate decimal(18,4) DEFAULT 0, TradeIn nvarchar(100),
    RefNo nvarchar(100), Brand nvarchar(100), ItemCardComm decimal(18,4) DEFAULT 0,
    OriginalCost decimal(18,4) DEFAULT 0, ISBN nvarchar(100), StkCurrency nvarchar(100),
    StkRate decimal(18,4) DEFAULT 0, ForeignPrice decimal(18,4) DEFAULT 0, GWeight decimal(18,4) DEFAULT 0,
    ItemAmount decimal(18,4) DEFAULT 0, ItemTotal decimal(18,4) DEFAULT 0, NegativeQtyLogin nvarchar(100),
    RHeight decimal(18,4) DEFAULT 0, RWidth decimal(18,4) DEFAULT 0, RPrice decimal(18,4) DEFAULT 0,
    RSquare nvarchar(100), StkPoint4 decimal(18,4) DEFAULT 0, StkPoints decimal(18,4) DEFAULT 0,
    StkPointAmt decimal(18,4) DEFAULT 0, IsWeightItem nvarchar(100), IsVoid nvarchar(100), Package nvarchar(100),
    PackageItemNo decimal(18,4) DEFAULT 0, DiscountLogin nvarchar(100), RecNo decimal(18,4),
    FirstCost decimal(18,4) DEFAULT 0, RowNo decimal(18,4) DEFAULT 0, MinimumPrice decimal(18,4) DEFAULT 0,
    PromoType nvarchar(100), SmCode nvarchar(100), IsMemDisc nvarchar(100), BonusRate decimal(18,4) DEFAULT 0,
    fGSTAmt decimal(18,4) DEFAULT 0, sIsGSTCom nvarchar(100), ChgPriceLogin nvarchar(100),
    MaxDiscPercD decimal(18,4) DEFAULT 0, SuperDiscount decimal(18,4) DEFAULT 0,
    SuperDiscountPerc decimal(18,4) DEFAULT 0, fLocalGSTAmt decimal(18,4) DEFAULT 0, MaxDiscD decimal(18,4) DEFAULT 0,
    GSTAccD nvarchar(100), GSTRateD decimal(18,4) DEFAULT 0, GSTDeptD nvarchar(100),
    PriceInput decimal(18,4) DEFAULT 0, PriceWGST decimal(18,4) DEFAULT 0, PriceWOGST decimal(18,4) DEFAULT 0,
    DiscWGST decimal(18,4) DEFAULT 0, DiscWOGST decimal(18,4) DEFAULT 0, ItemTotalWGST decimal(18,4) DEFAULT 0,
    IsZeroPriceTradeIn nvarchar(100), IsSerialNoFrTradeIn nvarchar(100), sIsGSTItem nvarchar(100),
    AcGstTaxCode nvarchar(100), IsGSTTaxExc nvarchar(100), PRIMARY KEY (DocumentNo, ItemNo))
GO
CREATE TABLE AcCSMPaymentDeposit (
    DocumentNo nvarchar(50) NOT NULL, ItemNo decimal(18,4), AcPaymentCode nvarchar(100),
    Amount decimal(18,4) DEFAULT 0, CardNo nvarchar(100), ApprovalCode nvarchar(100),
    BankCharges decimal(18,4) DEFAULT 0, BankName nvarchar(100), CardName nvarchar(100), PaymentType nvarchar(100),
    DepositNo nvarchar(100), DepositDate datetime DEFAULT '1900-01-01', DepositTime datetime DEFAULT '1900-01-01',
    CreateBy nvarchar(100), PRIMARY KEY (DocumentNo, ItemNo))
GO
CREATE TABLE AcCSMDepositConfirm (DocumentNo nvarchar(50) NOT NULL PRIMARY KEY, RefNo nvarchar(50), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50),
    EditDate datetime, Stamp int)
GO
-- The payment codes of the company's unconfirmed deposits that AcGLPaymentMapping (Sales section) does not map.
CREATE PROCEDURE pfSyncSQLDepositAcPaymentCodeCheck @AcCompanyID nvarchar(50), @AcClientSocketSQLID nvarchar(50) AS
Select Distinct p.AcPaymentCode From AcCSMPaymentDeposit p Join AcCSMDeposit d On d.DocumentNo = p.DocumentNo
Where d.AcCompanyID = @AcCompanyID And Not Exists (Select 1 From AcCSMDepositConfirm c Where c.DocumentNo = d.DocumentNo)
    And Not Exists (Select 1 From AcGLPaymentMapping m Where m.AcCompanyID = d.AcCompanyID And m.AcPaymentCode = p.AcPaymentCode)
GO
CREATE PROCEDURE pfSyncSQLPostDepositAcCsmDepositToConfirmSelect @AcCompanyID nvarchar(50), @AcClientSocketSQLID nvarchar(50) AS
Select d.DocumentNo From AcCSMDeposit d
Where d.AcCompanyID = @AcCompanyID And Not Exists (Select 1 From AcCSMDepositConfirm c Where c.DocumentNo = d.DocumentNo) Order By d.DocumentNo
GO
CREATE PROCEDURE pfSyncSQLPostDepositAcCsmDepositAsDetailAutoSelect @DocumentNo nvarchar(50) AS
Select * From AcCSMDeposit Where DocumentNo = @DocumentNo
GO
CREATE PROCEDURE pfSyncSQLPostDepositAcCsdDepositAsDetailSelect @DocumentNo nvarchar(50) AS
Select * From AcCSDDeposit Where DocumentNo = @DocumentNo Order By ItemNo
GO
-- A payment's GLCode is its payment code's mapping.
CREATE PROCEDURE pfSyncSQLPostDepositAcCsmPaymentDepositAsDetailSelect @DocumentNo nvarchar(50) AS
Select p.*, m.GLCode From AcCSMPaymentDeposit p Join AcCSMDeposit d On d.DocumentNo = p.DocumentNo
    Left Join AcGLPaymentMapping m On m.AcCompanyID = d.AcCompanyID And m.AcPaymentCode = p.AcPaymentCode
Where p.DocumentNo = @DocumentNo Order By p.ItemNo
GO
CREATE PROCEDURE pfSyncSQLPostDepositAcCsmDepositConfirm @DocumentNo nvarchar(50), @RefNo nvarchar(50), @CreateBy nvarchar(50), @CreateDate datetime,
    @EditBy nvarchar(50), @EditDate datetime, @Stamp int AS
Insert Into AcCSMDepositConfirm Values (@DocumentNo, @RefNo, @CreateBy, @CreateDate, @EditBy, @EditDate, @Stamp)
GO

-- ==== POS User and Stock Image (sql90030SyncAcPersonal, sql90050SyncStockImage) ====
-- The company's POS users, which SyncPOSUser copies into the POS database.
CREATE TABLE AcPersonal (AcCompanyID nvarchar(50) NOT NULL, Code nvarchar(20) NOT NULL, Name nvarchar(100), Password nvarchar(50),
    IsSupervisor nvarchar(1), MaxDiscPercD float, Active nvarchar(1), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50),
    EditDate datetime, PRIMARY KEY (AcCompanyID, Code))
GO
CREATE PROCEDURE pfSyncSQLAcPersonalSelect @AcCompanyID nvarchar(50) AS
Select Code, Name, Password, IsSupervisor, CreateBy, CreateDate, EditBy, EditDate, Active, MaxDiscPercD From AcPersonal Where AcCompanyID = @AcCompanyID
GO
-- The POS stock pictures per company, stock and unit of measure, which SyncStockImage writes straight into this database.
CREATE TABLE AcStockPOSImage (AcStockCompanyID uniqueidentifier NOT NULL PRIMARY KEY, AcCompanyID nvarchar(50) NOT NULL,
    AcStockID nvarchar(30) NOT NULL, AcStockUOMID nvarchar(20) NOT NULL, ImageDisplay image, Stamp int,
    CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)

GO
