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
-- The point jobs (SyncMemberPoint, ReSyncMemberPoint) need these two with the columns below; to be merged with the
-- Member panel's definitions.
CREATE TABLE AcCustomer (AcCustomerID nvarchar(50) NOT NULL PRIMARY KEY, AcCompanyID nvarchar(50), MemberPointBalance decimal(18,4),
    MemberPointAccumulated decimal(18,4), EditDate datetime)
GO
CREATE TABLE AcCustomerSQLPointCutOffDate (AcCompanyID nvarchar(50), CutOffDate datetime, EditDate datetime)
GO

GO

-- ==== Sales Summary Posting (sql90010SyncConfirmSales: SyncCashSales) ====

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
Update AcCustomer Set MemberPointBalance = (Select IsNull(b.Point, 0) From AcCustomerSQLPointBalance b Where b.AcCompanyID = AcCustomer.AcCompanyID And b.AcCustomerID = AcCustomer.AcCustomerID),
    EditDate = GetDate()
Where (@IsAllCustomer = 'Y' Or AcCustomerID = @AcCustomerID)
    And Exists (Select 1 From AcCustomerSQLPointBalance b Where b.AcCompanyID = AcCustomer.AcCompanyID And b.AcCustomerID = AcCustomer.AcCustomerID)
GO

GO

-- ==== Deposit Sales (sql90040SyncDepositSales) ====

GO

-- ==== POS User and Stock Image (sql90030SyncAcPersonal, sql90050SyncStockImage) ====

GO
