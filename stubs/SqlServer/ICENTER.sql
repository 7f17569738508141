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
