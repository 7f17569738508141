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

GO

-- ==== Sales Summary Posting (sql90010SyncConfirmSales: SyncCashSales) ====

GO

-- ==== Member Point Posting and ReSync Member Point (sql90020SyncMemberPoint, sql90060ReSyncMemberPoint) ====

GO

-- ==== Deposit Sales (sql90040SyncDepositSales) ====

GO

-- ==== POS User and Stock Image (sql90030SyncAcPersonal, sql90050SyncStockImage) ====

GO
