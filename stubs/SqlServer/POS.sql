-- Stands in for Microsoft SQL Server: the local POS database, created from this file the first time it is opened.
-- Chunks end at a line holding only GO. Tables (CREATE TABLE with T-SQL types) and starting rows (INSERT) run only
-- when the database file is new; procedures are read each time the stand-in starts, defined as:
--   CREATE PROCEDURE name @A nvarchar(50), @B int AS
--   Select Code From AcStkCt Where Code = @A
--   GO
-- Arguments bind by position or by name (missing ones are NULL); every SELECT of the body returns its rows.
-- A procedure that no schema defines is recorded as a row in a table named after it. Details: Database.vb.

-- SmartSQLClient.GetSmartSQLSysParam: the POS database version and the oldest client socket version it accepts;
-- SmartUpdaterInfo.UpdateSmartSQLIntegration records the client socket version that integrates it.
CREATE TABLE SmartSQLSysParam (SmartSQLVersion nvarchar(50), SmartSQLSocketCompatibleVersion nvarchar(50), ClientSocketVersion nvarchar(50))
INSERT INTO SmartSQLSysParam (SmartSQLVersion, SmartSQLSocketCompatibleVersion) VALUES ('2013.2 Build 0004', '2013.2 Build 0004')
GO
-- The POS counters (sql00000.CheckSQLCounter: Select Code From AcStkCt).
CREATE TABLE AcStkCt (Code nvarchar(20) NOT NULL PRIMARY KEY)
GO

-- ==== Stock Information panel (cli90070SyncStock) ====
-- AcStk with the columns Stock Image (SyncStockImage) reads; to be merged with the Stock Information definition.
CREATE TABLE AcStk (Code nvarchar(30) NOT NULL PRIMARY KEY, UnitOfMeasure nvarchar(20), Picture1 image, Barcode nvarchar(50),
    CreateDate datetime, CreateBy nvarchar(50), EditDate datetime, EditBy nvarchar(50))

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
-- The POS cashiers, which SyncPOSUser brings from i-Center's AcPersonal.
CREATE TABLE AcPersonal (Code nvarchar(20) NOT NULL PRIMARY KEY, Name nvarchar(100), Password nvarchar(50), IsSupervisor nvarchar(1),
    OpeningAmt money, CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Active nvarchar(1),
    IsDelItem nvarchar(1), IsDelAllItem nvarchar(1), IsGiveDiscM nvarchar(1), IsGiveDiscD nvarchar(1), MaxDiscPercD float,
    IsChgPrice nvarchar(1), IsChgNegQty nvarchar(1), IsVoidHoldSales nvarchar(1), FNBPassword nvarchar(50), IsExcMinPrice nvarchar(1))
GO
-- A cashier from i-Center, replacing the one with its code.
CREATE PROCEDURE pfICenterSyncAcPersonalInsert @Code nvarchar(20), @Name nvarchar(100), @Password nvarchar(50), @IsSupervisor nvarchar(1),
    @OpeningAmt money, @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Active nvarchar(1),
    @IsDelItem nvarchar(1), @IsDelAllItem nvarchar(1), @IsGiveDiscM nvarchar(1), @IsGiveDiscD nvarchar(1), @MaxDiscPercD float,
    @IsChgPrice nvarchar(1), @IsChgNegQty nvarchar(1), @IsVoidHoldSales nvarchar(1), @FNBPassword nvarchar(50), @IsExcMinPrice nvarchar(1) AS
Delete AcPersonal Where Code = @Code
Insert Into AcPersonal (Code, Name, Password, IsSupervisor, OpeningAmt, CreateBy, CreateDate, EditBy, EditDate, Active, IsDelItem, IsDelAllItem,
    IsGiveDiscM, IsGiveDiscD, MaxDiscPercD, IsChgPrice, IsChgNegQty, IsVoidHoldSales, FNBPassword, IsExcMinPrice)
Values (@Code, @Name, @Password, @IsSupervisor, @OpeningAmt, @CreateBy, @CreateDate, @EditBy, @EditDate, @Active, @IsDelItem, @IsDelAllItem,
    @IsGiveDiscM, @IsGiveDiscD, @MaxDiscPercD, @IsChgPrice, @IsChgNegQty, @IsVoidHoldSales, @FNBPassword, @IsExcMinPrice)

GO
