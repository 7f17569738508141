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
CREATE TABLE AcStkCt (Code nvarchar(20) NOT NULL PRIMARY KEY, Description nvarchar(100), Address1 nvarchar(100), Address2 nvarchar(100),
    Address3 nvarchar(100), Address4 nvarchar(100), Tel1 nvarchar(50), Tel2 nvarchar(50), Fax nvarchar(50), Contact1 nvarchar(100),
    Contact2 nvarchar(100), Attention nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
GO

-- ==== Stock Information panel (cli90070SyncStock) ====
-- The stock code tables (brand, group, category, colour, size, unit of measure), the stock items with their units and
-- barcodes, and the counter prices. Each select returns everything (@IsUpdateOnly 'N') or what was edited since @LastSyncDate.
CREATE TABLE AcBrand (Code nvarchar(50) NOT NULL PRIMARY KEY, Description nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcGroup (Code nvarchar(50) NOT NULL PRIMARY KEY, Description nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcCategory (Code nvarchar(50) NOT NULL PRIMARY KEY, Description nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcColor (Code nvarchar(50) NOT NULL PRIMARY KEY, Description nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcSize (Code nvarchar(50) NOT NULL PRIMARY KEY, Description nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcUom (Code nvarchar(50) NOT NULL PRIMARY KEY, Description nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcStk (Code nvarchar(50) NOT NULL PRIMARY KEY, Description1 nvarchar(200), Cost decimal(18,4), Tax decimal(18,4), CostingMethod nvarchar(20),
    Brand nvarchar(50), Category nvarchar(50), Grp nvarchar(50), Colour nvarchar(50), Sizes nvarchar(50), Active nvarchar(1), chPriceExc nvarchar(1),
    IsWeight nvarchar(1), Notes nvarchar(max), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcStkUOM (StockID nvarchar(50) NOT NULL, Uom nvarchar(50) NOT NULL, UomDescription nvarchar(200), Conversion_Rate decimal(18,4), Barcode nvarchar(50),
    Price1 decimal(18,4), Price2 decimal(18,4), Price3 decimal(18,4), Price4 decimal(18,4), Price5 decimal(18,4), PRIMARY KEY (StockID, Uom))
CREATE TABLE AcStkPosPrice (Counter nvarchar(20) NOT NULL, StockID nvarchar(50) NOT NULL, Uom nvarchar(50) NOT NULL, PosPrice decimal(18,4), Active nvarchar(1),
    CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, PRIMARY KEY (Counter, StockID, Uom))
GO
CREATE PROCEDURE pfICenterSyncAcBrandSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, CreateBy, CreateDate, EditBy, EditDate From AcBrand Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcGroupSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, CreateBy, CreateDate, EditBy, EditDate From AcGroup Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcCategorySelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, CreateBy, CreateDate, EditBy, EditDate From AcCategory Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcColorSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, CreateBy, CreateDate, EditBy, EditDate From AcColor Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcSizeSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, CreateBy, CreateDate, EditBy, EditDate From AcSize Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcUomSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, CreateBy, CreateDate, EditBy, EditDate From AcUom Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcStkCtSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, Address1, Address2, Address3, Address4, Tel1, Tel2, Fax, Contact1, Contact2, Attention, CreateBy, CreateDate, EditBy, EditDate
From AcStkCt Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
-- One row per stock unit, in the column order of i-Center's staging table Acvw_SmartBizSQLAcStockCompany (bulk copied by position).
CREATE PROCEDURE pfICenterSyncAcStkSelect @AcClientSocketID nvarchar(50), @AcSessionID nvarchar(50), @AcCompanyID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select @AcSessionID As AcObjectID, @AcCompanyID As AcCompanyID, a.Code As StockID, b.Uom, b.UomDescription, a.Description1, b.Conversion_Rate, a.Cost,
    b.Price1, b.Price2, b.Price3, b.Price4, b.Price5, a.Tax, a.CostingMethod, b.Barcode, a.Brand, a.Category, a.Grp, a.Colour, a.Sizes, a.Active,
    a.chPriceExc, a.IsWeight, a.Notes, a.CreateBy, a.CreateDate, a.EditBy, a.EditDate
From AcStk a Join AcStkUOM b On b.StockID = a.Code Where @IsUpdateOnly = 'N' Or a.EditDate >= @LastSyncDate
GO
-- Counter prices, in the column order of i-Center's staging table Acvw_SmartBizSQLAcStockLocation; @AcLocationID 'NA' is every counter.
CREATE PROCEDURE pfICenterSyncAcStkPosPriceSelect @AcClientSocketID nvarchar(50), @AcSessionID nvarchar(50), @AcCompanyID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime, @AcLocationID nvarchar(20) AS
Select @AcSessionID As AcObjectID, 'SQLSTKPRICETEMP' As TempID, Counter, StockID, Uom, PosPrice, Active, CreateBy, CreateDate, EditBy, EditDate
From AcStkPosPrice Where (@AcLocationID = 'NA' Or Counter = @AcLocationID) And (@IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate)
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
