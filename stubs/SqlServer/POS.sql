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
    IsWeight nvarchar(1), Notes nvarchar(max), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime,
    UnitOfMeasure nvarchar(20), Picture1 image, Barcode nvarchar(50)) -- the last three for Stock Image (SyncStockImage)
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
-- Member code tables; each select procedure returns every row (IsUpdateOnly N) or those edited since @LastSyncDate.
CREATE TABLE AcRace (Code nvarchar(20) NOT NULL PRIMARY KEY, Description nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcIncome (Code nvarchar(20) NOT NULL PRIMARY KEY, Description nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcInterestType (Code nvarchar(20) NOT NULL PRIMARY KEY, Description nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcOccupation (Code nvarchar(20) NOT NULL PRIMARY KEY, Description nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcArea (Code nvarchar(20) NOT NULL PRIMARY KEY, Description nvarchar(100), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcTerm (Code nvarchar(20) NOT NULL PRIMARY KEY, Days int, CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcCardGroup (Code nvarchar(20) NOT NULL PRIMARY KEY, Description nvarchar(100), IsStaff nvarchar(1), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
CREATE TABLE AcSm (Code nvarchar(20) NOT NULL PRIMARY KEY, Name nvarchar(100), Commission float, Active nvarchar(1), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime)
GO
-- The POS's one row of accounts and settings: control accounts and currency for new cards, the member point setting.
CREATE TABLE AcDefAcc (DebtorControl nvarchar(20), CreditorControl nvarchar(20), Currency nvarchar(10), AllowPoint nvarchar(1), PointMethod nvarchar(20),
    Points decimal(18,4), PointAmount decimal(18,4), DefaultCounter nvarchar(20), JobNo nvarchar(20), EditDate datetime)
INSERT INTO AcDefAcc (DebtorControl, CreditorControl, Currency, AllowPoint, Points, PointAmount, DefaultCounter, JobNo, EditDate) VALUES ('3000-000', '4000-000', 'RM', 'N', 0, 0, 'HQ', '', GetDate())
GO
-- Cards: customers (Type C) and the members among them (IsMember Y).
CREATE TABLE AcCard (Code nvarchar(20) NOT NULL PRIMARY KEY, Type nvarchar(1), Name nvarchar(100), CustomerTermID nvarchar(20), Area nvarchar(20), CardGroup nvarchar(20),
    Address1 nvarchar(100), Address2 nvarchar(100), Address3 nvarchar(100), Address4 nvarchar(100), Tel1 nvarchar(30), Tel2 nvarchar(30), Fax nvarchar(30),
    Contact1 nvarchar(50), Contact2 nvarchar(50), Email nvarchar(100), Homepage nvarchar(100), Active nvarchar(1), Notes nvarchar(max), DebtorControl nvarchar(20),
    CreditorControl nvarchar(20), CreateBy nvarchar(50), CreateDate datetime, EditBy nvarchar(50), EditDate datetime, Name1 nvarchar(100), Cfg nvarchar(50),
    IsVehicle nvarchar(1), Currency nvarchar(10), GstCode nvarchar(50), DOB datetime, IsMember nvarchar(1), Gender nvarchar(10), MemberNo nvarchar(50),
    HandPhone nvarchar(30), IcNo nvarchar(50), JoinDate datetime, ExpireDate datetime, MarriageDate datetime, Race nvarchar(20), IncomeCode nvarchar(20),
    Occupation nvarchar(20), PointBal1 decimal(18,4), PointBal2 decimal(18,4), PriceCode nvarchar(20), SalesPerson nvarchar(20), IsGstRegister nvarchar(1))
GO
CREATE PROCEDURE pfICenterSyncAcRaceSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, CreateBy, CreateDate, EditBy, EditDate From AcRace Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcIncomeSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, CreateBy, CreateDate, EditBy, EditDate From AcIncome Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcInterestTypeSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, CreateBy, CreateDate, EditBy, EditDate From AcInterestType Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcOccupationSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, CreateBy, CreateDate, EditBy, EditDate From AcOccupation Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcAreaSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, CreateBy, CreateDate, EditBy, EditDate From AcArea Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcTermSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Days, CreateBy, CreateDate, EditBy, EditDate From AcTerm Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcCardGroupSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Description, CreateBy, CreateDate, EditBy, EditDate From AcCardGroup Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcSmSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Name, Commission, Active, CreateBy, CreateDate, EditBy, EditDate From AcSm Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcDefAccMemberSettingSelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select AllowPoint, PointMethod, Points, PointAmount From AcDefAcc Where @IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate
GO
CREATE PROCEDURE pfICenterSyncAcCardMemberOnlySelect @AcClientSocketID nvarchar(50), @IsUpdateOnly nvarchar(1), @LastSyncDate datetime AS
Select Code, Name, CustomerTermID, Area, CardGroup, Address1, Address2, Address3, Address4, Tel1, Tel2, Fax, Contact1, Contact2, Email, Active, Notes,
    CreateBy, CreateDate, EditBy, EditDate, Name1, DOB, Gender, MemberNo, HandPhone, IcNo, JoinDate, ExpireDate, MarriageDate, Race, IncomeCode, Occupation,
    PointBal1, PointBal2, PriceCode, SalesPerson, GstCode
From AcCard Where IsMember = 'Y' And (@IsUpdateOnly = 'N' Or EditDate >= @LastSyncDate)
GO
-- A salesman from i-Center: added, or its row brought up to date.
CREATE PROCEDURE pfICenterSyncAcSMInsert @Code nvarchar(20), @Name nvarchar(100), @Commission float, @CreateBy nvarchar(50), @CreateDate datetime,
    @EditBy nvarchar(50), @EditDate datetime, @IsNew nvarchar(1), @Active nvarchar(1) AS
Update AcSm Set Name = @Name, Commission = @Commission, Active = @Active, EditBy = @EditBy, EditDate = @EditDate Where Code = @Code
Insert Into AcSm (Code, Name, Commission, Active, CreateBy, CreateDate, EditBy, EditDate)
Select @Code, @Name, @Commission, @Active, @CreateBy, @CreateDate, @EditBy, @EditDate Where Not Exists (Select 1 From AcSm Where Code = @Code)
GO
CREATE PROCEDURE pfICenterSyncAcCardGroupAddNewOnly @Code nvarchar(20), @Description nvarchar(100), @CreateBy nvarchar(50), @CreateDate datetime,
    @EditBy nvarchar(50), @EditDate datetime, @IsStaff nvarchar(1) AS
Insert Into AcCardGroup (Code, Description, IsStaff, CreateBy, CreateDate, EditBy, EditDate)
Select @Code, @Description, @IsStaff, @CreateBy, @CreateDate, @EditBy, @EditDate Where Not Exists (Select 1 From AcCardGroup Where Code = @Code)
GO
-- A member from i-Center: AddNewOnly adds a card that POS lacks; AddNewUpdateExists also rewrites an existing one.
CREATE PROCEDURE pfICenterSyncAcCardMemberAddNewOnly @Code nvarchar(20), @Name nvarchar(100), @CustomerTermID nvarchar(20), @Area nvarchar(20), @CardGroup nvarchar(20),
    @Address1 nvarchar(100), @Address2 nvarchar(100), @Address3 nvarchar(100), @Address4 nvarchar(100), @Tel1 nvarchar(30), @Tel2 nvarchar(30), @Fax nvarchar(30),
    @Contact1 nvarchar(50), @Contact2 nvarchar(50), @Email nvarchar(100), @Homepage nvarchar(100), @Active nvarchar(1), @Notes nvarchar(max), @DebtorControl nvarchar(20),
    @CreditorControl nvarchar(20), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Name1 nvarchar(100), @Cfg nvarchar(50),
    @IsVehicle nvarchar(1), @Currency nvarchar(10), @GstCode nvarchar(50), @DOB datetime, @IsMember nvarchar(1), @Gender nvarchar(10), @MemberNo nvarchar(50),
    @HandPhone nvarchar(30), @IcNo nvarchar(50), @JoinDate datetime, @ExpireDate datetime, @MarriageDate datetime, @Race nvarchar(20), @IncomeCode nvarchar(20),
    @Occupation nvarchar(20), @PointBal1 decimal(18,4), @PointBal2 decimal(18,4), @PriceCode nvarchar(20), @SalesPerson nvarchar(20), @IsGstRegister nvarchar(1) AS
Insert Into AcCard (Code, Type, Name, CustomerTermID, Area, CardGroup, Address1, Address2, Address3, Address4, Tel1, Tel2, Fax, Contact1, Contact2, Email, Homepage,
    Active, Notes, DebtorControl, CreditorControl, CreateBy, CreateDate, EditBy, EditDate, Name1, Cfg, IsVehicle, Currency, GstCode, DOB, IsMember, Gender, MemberNo,
    HandPhone, IcNo, JoinDate, ExpireDate, MarriageDate, Race, IncomeCode, Occupation, PointBal1, PointBal2, PriceCode, SalesPerson, IsGstRegister)
Select @Code, 'C', @Name, @CustomerTermID, @Area, @CardGroup, @Address1, @Address2, @Address3, @Address4, @Tel1, @Tel2, @Fax, @Contact1, @Contact2, @Email, @Homepage,
    @Active, @Notes, @DebtorControl, @CreditorControl, @CreateBy, @CreateDate, @EditBy, @EditDate, @Name1, @Cfg, @IsVehicle, @Currency, @GstCode, @DOB, @IsMember, @Gender, @MemberNo,
    @HandPhone, @IcNo, @JoinDate, @ExpireDate, @MarriageDate, @Race, @IncomeCode, @Occupation, @PointBal1, @PointBal2, @PriceCode, @SalesPerson, @IsGstRegister
Where Not Exists (Select 1 From AcCard Where Code = @Code)
GO
CREATE PROCEDURE pfICenterSyncAcCardMemberAddNewUpdateExists @Code nvarchar(20), @Name nvarchar(100), @CustomerTermID nvarchar(20), @Area nvarchar(20), @CardGroup nvarchar(20),
    @Address1 nvarchar(100), @Address2 nvarchar(100), @Address3 nvarchar(100), @Address4 nvarchar(100), @Tel1 nvarchar(30), @Tel2 nvarchar(30), @Fax nvarchar(30),
    @Contact1 nvarchar(50), @Contact2 nvarchar(50), @Email nvarchar(100), @Homepage nvarchar(100), @Active nvarchar(1), @Notes nvarchar(max), @DebtorControl nvarchar(20),
    @CreditorControl nvarchar(20), @CreateBy nvarchar(50), @CreateDate datetime, @EditBy nvarchar(50), @EditDate datetime, @Name1 nvarchar(100), @Cfg nvarchar(50),
    @IsVehicle nvarchar(1), @Currency nvarchar(10), @GstCode nvarchar(50), @DOB datetime, @IsMember nvarchar(1), @Gender nvarchar(10), @MemberNo nvarchar(50),
    @HandPhone nvarchar(30), @IcNo nvarchar(50), @JoinDate datetime, @ExpireDate datetime, @MarriageDate datetime, @Race nvarchar(20), @IncomeCode nvarchar(20),
    @Occupation nvarchar(20), @PointBal1 decimal(18,4), @PointBal2 decimal(18,4), @PriceCode nvarchar(20), @SalesPerson nvarchar(20) AS
Update AcCard Set Name = @Name, CustomerTermID = @CustomerTermID, Area = @Area, CardGroup = @CardGroup, Address1 = @Address1, Address2 = @Address2, Address3 = @Address3,
    Address4 = @Address4, Tel1 = @Tel1, Tel2 = @Tel2, Fax = @Fax, Contact1 = @Contact1, Contact2 = @Contact2, Email = @Email, Homepage = @Homepage, Active = @Active,
    Notes = @Notes, DebtorControl = @DebtorControl, CreditorControl = @CreditorControl, EditBy = @EditBy, EditDate = @EditDate, Name1 = @Name1, Cfg = @Cfg,
    IsVehicle = @IsVehicle, Currency = @Currency, GstCode = @GstCode, DOB = @DOB, IsMember = @IsMember, Gender = @Gender, MemberNo = @MemberNo, HandPhone = @HandPhone,
    IcNo = @IcNo, JoinDate = @JoinDate, ExpireDate = @ExpireDate, MarriageDate = @MarriageDate, Race = @Race, IncomeCode = @IncomeCode, Occupation = @Occupation,
    PointBal1 = @PointBal1, PointBal2 = @PointBal2, PriceCode = @PriceCode, SalesPerson = @SalesPerson
Where Code = @Code
Insert Into AcCard (Code, Type, Name, CustomerTermID, Area, CardGroup, Address1, Address2, Address3, Address4, Tel1, Tel2, Fax, Contact1, Contact2, Email, Homepage,
    Active, Notes, DebtorControl, CreditorControl, CreateBy, CreateDate, EditBy, EditDate, Name1, Cfg, IsVehicle, Currency, GstCode, DOB, IsMember, Gender, MemberNo,
    HandPhone, IcNo, JoinDate, ExpireDate, MarriageDate, Race, IncomeCode, Occupation, PointBal1, PointBal2, PriceCode, SalesPerson)
Select @Code, 'C', @Name, @CustomerTermID, @Area, @CardGroup, @Address1, @Address2, @Address3, @Address4, @Tel1, @Tel2, @Fax, @Contact1, @Contact2, @Email, @Homepage,
    @Active, @Notes, @DebtorControl, @CreditorControl, @CreateBy, @CreateDate, @EditBy, @EditDate, @Name1, @Cfg, @IsVehicle, @Currency, @GstCode, @DOB, @IsMember, @Gender, @MemberNo,
    @HandPhone, @IcNo, @JoinDate, @ExpireDate, @MarriageDate, @Race, @IncomeCode, @Occupation, @PointBal1, @PointBal2, @PriceCode, @SalesPerson
Where Not Exists (Select 1 From AcCard Where Code = @Code)
GO

-- ==== Sales Summary Posting (sql90010SyncConfirmSales: SyncCashSales) ====
-- The job numbers that SyncCashSales copies from i-Center's AcLocationJobAs.
CREATE TABLE AcJob (Code nvarchar(50) NOT NULL PRIMARY KEY, Description nvarchar(100), CreateBy nvarchar(50), CreateDate datetime,
    EditBy nvarchar(50), EditDate datetime)
GO
-- Incomplete sales handed over from i-Center to be checked (SyncCashSales.DoIncompleteSales).
CREATE TABLE AcCSMCheck (DocumentNo nvarchar(50) NOT NULL PRIMARY KEY, RefDocNo nvarchar(50), DocumentDate datetime, CashierID nvarchar(50),
    SalesPerson nvarchar(50), CardID nvarchar(50), Counter nvarchar(50), Terminal nvarchar(50))
CREATE TABLE AcCSDCheck (DocumentNo nvarchar(50) NOT NULL, RecNo nvarchar(50) NOT NULL, StockID nvarchar(50), Barcode nvarchar(50),
    Notes nvarchar(100), UOM nvarchar(20), UomQty decimal(18,4), Price decimal(18,4), Discount decimal(18,4), ItemAmount decimal(18,4),
    ItemTotal decimal(18,4), PRIMARY KEY (DocumentNo, RecNo))
GO
-- The cash sales that SyncCashSales posts from i-Center, one insert procedure per table (the procedure's arguments in
-- column order). Exec PfPostICenterSalesUpload, which posts them on, is left to the stand-in: it records each call as
-- a row in a table of that name.
CREATE TABLE AcCSMiCenterUpload (
    DocumentNo nvarchar(50) NOT NULL, CardID nvarchar(100), DocumentDate datetime, SalesPerson nvarchar(100),
    Area nvarchar(100), ShipVia nvarchar(100), ShipAttention nvarchar(100), ShipAddress1 nvarchar(100),
    ShipAddress2 nvarchar(100), ShipAddress3 nvarchar(100), ShipAddress4 nvarchar(100), ShipTel1 nvarchar(100),
    ShipTel2 nvarchar(100), Amount decimal(18,4), Discount decimal(18,4), Tax decimal(18,4), Remark nvarchar(100),
    JobNo nvarchar(100), ControlAccount nvarchar(100), ControlDepartment nvarchar(100), DiscountAccount nvarchar(100),
    DiscountDepartment nvarchar(100), TaxAccount nvarchar(100), TaxDepartment nvarchar(100), TrxDate datetime,
    CreateBy nvarchar(100), CreateDate datetime, EditBy nvarchar(100), EditDate datetime, Counter nvarchar(100),
    Mirror_Front nvarchar(100), Mirror_Side1 nvarchar(100), Mirror_Side2 nvarchar(100), Mirror_Side3 nvarchar(100),
    Mirror_Back nvarchar(100), Mirror_7Half nvarchar(100), Mirror_Other nvarchar(100), Install_Front_By nvarchar(100),
    Install_Side1_By nvarchar(100), Install_Side2_By nvarchar(100), Install_Side3_By nvarchar(100),
    Install_Back_By nvarchar(100), Install_7Half_By nvarchar(100), Install_Other_By nvarchar(100),
    Mechanic nvarchar(100), NewMileage decimal(18,4), LastMileage decimal(18,4), SalesOrder nvarchar(100),
    Package nvarchar(100), Card decimal(18,4), CardAccount nvarchar(100), BankCharges decimal(18,4),
    BankChargesAcc nvarchar(100), Cash decimal(18,4), Other decimal(18,4), OtherAccount nvarchar(100),
    DepositDate datetime, ReceiptNo nvarchar(100), Deposit decimal(18,4), CashDepartment nvarchar(100),
    CashRemark nvarchar(100), CardDepartment nvarchar(100), CardRemark nvarchar(100), OtherDepartment nvarchar(100),
    OtherRemark nvarchar(100), BankChargesDept nvarchar(100), BankChargesRemark nvarchar(100),
    ServiceID nvarchar(100), ServiceDesc nvarchar(100), TableNo nvarchar(100), POSCash decimal(18,4),
    Terminal nvarchar(100), Cashier nvarchar(100), TotalQty decimal(18,4), IsHold nvarchar(100), Tax1 decimal(18,4),
    Tax1Account nvarchar(100), Tax1Department nvarchar(100), BankChargesType nvarchar(100), ReceiptType nvarchar(100),
    AllowPoint nvarchar(100), Point1 decimal(18,4), Point2 decimal(18,4), Point3 decimal(18,4),
    PointMethod nvarchar(100), CollectionDate datetime, Points decimal(18,4), PointAmount decimal(18,4),
    Currency nvarchar(100), ExchangeRate decimal(18,4), IsPOS nvarchar(100), ExcludeDiscount nvarchar(100),
    Void nvarchar(100), CreditTermLogin nvarchar(100), ControlComm decimal(18,4), CardComm decimal(18,4),
    OtherComm decimal(18,4), Change decimal(18,4), OtherBalAcc nvarchar(100), OtherBalDept nvarchar(100),
    VatDate datetime, VatTrxDate datetime, IsEnableVat nvarchar(100), IsVatInclude nvarchar(100),
    VatType nvarchar(100), VatRate decimal(18,4), ApprovalCode nvarchar(100), CardType nvarchar(100),
    SupervisorLogin nvarchar(100), DocumentTime datetime, CardNo nvarchar(100), OtherBalance decimal(18,4),
    Point4 decimal(18,4), VoidLogin nvarchar(100), DiscountLogin nvarchar(100), HandPhone nvarchar(100),
    VoucherAccount nvarchar(100), VoucherDepartment nvarchar(100), Voucher decimal(18,4), VoucherRemark nvarchar(100),
    CouponAccount nvarchar(100), CouponDepartment nvarchar(100), Coupon decimal(18,4), CouponRemark nvarchar(100),
    IsMemDay nvarchar(100), IsMemBonus nvarchar(100), sAllowGST nvarchar(100), fGSTAmt decimal(18,4),
    fGSTRate decimal(18,4), GSTAcc nvarchar(100), GSTDept nvarchar(100), DeleteLogin nvarchar(100),
    fLocalGSTAmt decimal(18,4), IsOnlineVOC nvarchar(100), IsRoundCents nvarchar(100), RoundAmt decimal(18,4),
    RoundDept nvarchar(100), RoundAcc nvarchar(100), RefundReceiptNo nvarchar(100), IsGstReg nvarchar(100),
    IsGstPrice nvarchar(100), CentsAdj decimal(18,4), LocalCentsAdj decimal(18,4), fGstAdj decimal(18,4),
    fLocalGstAdj decimal(18,4), IsIntegrate nvarchar(100), DepositNo nvarchar(100), IsCheque nvarchar(100),
    IsExportCSV nvarchar(100), fGSTAmtExc decimal(18,4), fLocalGSTAmtExc decimal(18,4), IsImpExp nvarchar(100),
    IsCapGoods nvarchar(100), Tax1fGSTAmt decimal(18,4), Tax1WGST decimal(18,4), Tax1WOGST decimal(18,4),
    IsTax1CompoundTax nvarchar(100), Tax1AcGstTaxCode nvarchar(100), PRIMARY KEY (DocumentNo))
GO
CREATE PROCEDURE pfICenterSyncAcCSMiCenterUploadInsert
    @DocumentNo nvarchar(50), @CardID nvarchar(100), @DocumentDate datetime, @SalesPerson nvarchar(100),
    @Area nvarchar(100), @ShipVia nvarchar(100), @ShipAttention nvarchar(100), @ShipAddress1 nvarchar(100),
    @ShipAddress2 nvarchar(100), @ShipAddress3 nvarchar(100), @ShipAddress4 nvarchar(100), @ShipTel1 nvarchar(100),
    @ShipTel2 nvarchar(100), @Amount decimal(18,4), @Discount decimal(18,4), @Tax decimal(18,4),
    @Remark nvarchar(100), @JobNo nvarchar(100), @ControlAccount nvarchar(100), @ControlDepartment nvarchar(100),
    @DiscountAccount nvarchar(100), @DiscountDepartment nvarchar(100), @TaxAccount nvarchar(100),
    @TaxDepartment nvarchar(100), @TrxDate datetime, @CreateBy nvarchar(100), @CreateDate datetime,
    @EditBy nvarchar(100), @EditDate datetime, @Counter nvarchar(100), @Mirror_Front nvarchar(100),
    @Mirror_Side1 nvarchar(100), @Mirror_Side2 nvarchar(100), @Mirror_Side3 nvarchar(100), @Mirror_Back nvarchar(100),
    @Mirror_7Half nvarchar(100), @Mirror_Other nvarchar(100), @Install_Front_By nvarchar(100),
    @Install_Side1_By nvarchar(100), @Install_Side2_By nvarchar(100), @Install_Side3_By nvarchar(100),
    @Install_Back_By nvarchar(100), @Install_7Half_By nvarchar(100), @Install_Other_By nvarchar(100),
    @Mechanic nvarchar(100), @NewMileage decimal(18,4), @LastMileage decimal(18,4), @SalesOrder nvarchar(100),
    @Package nvarchar(100), @Card decimal(18,4), @CardAccount nvarchar(100), @BankCharges decimal(18,4),
    @BankChargesAcc nvarchar(100), @Cash decimal(18,4), @Other decimal(18,4), @OtherAccount nvarchar(100),
    @DepositDate datetime, @ReceiptNo nvarchar(100), @Deposit decimal(18,4), @CashDepartment nvarchar(100),
    @CashRemark nvarchar(100), @CardDepartment nvarchar(100), @CardRemark nvarchar(100),
    @OtherDepartment nvarchar(100), @OtherRemark nvarchar(100), @BankChargesDept nvarchar(100),
    @BankChargesRemark nvarchar(100), @ServiceID nvarchar(100), @ServiceDesc nvarchar(100), @TableNo nvarchar(100),
    @POSCash decimal(18,4), @Terminal nvarchar(100), @Cashier nvarchar(100), @TotalQty decimal(18,4),
    @IsHold nvarchar(100), @Tax1 decimal(18,4), @Tax1Account nvarchar(100), @Tax1Department nvarchar(100),
    @BankChargesType nvarchar(100), @ReceiptType nvarchar(100), @AllowPoint nvarchar(100), @Point1 decimal(18,4),
    @Point2 decimal(18,4), @Point3 decimal(18,4), @PointMethod nvarchar(100), @CollectionDate datetime,
    @Points decimal(18,4), @PointAmount decimal(18,4), @Currency nvarchar(100), @ExchangeRate decimal(18,4),
    @IsPOS nvarchar(100), @ExcludeDiscount nvarchar(100), @Void nvarchar(100), @CreditTermLogin nvarchar(100),
    @ControlComm decimal(18,4), @CardComm decimal(18,4), @OtherComm decimal(18,4), @Change decimal(18,4),
    @OtherBalAcc nvarchar(100), @OtherBalDept nvarchar(100), @VatDate datetime, @VatTrxDate datetime,
    @IsEnableVat nvarchar(100), @IsVatInclude nvarchar(100), @VatType nvarchar(100), @VatRate decimal(18,4),
    @ApprovalCode nvarchar(100), @CardType nvarchar(100), @SupervisorLogin nvarchar(100), @DocumentTime datetime,
    @CardNo nvarchar(100), @OtherBalance decimal(18,4), @Point4 decimal(18,4), @VoidLogin nvarchar(100),
    @DiscountLogin nvarchar(100), @HandPhone nvarchar(100), @VoucherAccount nvarchar(100),
    @VoucherDepartment nvarchar(100), @Voucher decimal(18,4), @VoucherRemark nvarchar(100),
    @CouponAccount nvarchar(100), @CouponDepartment nvarchar(100), @Coupon decimal(18,4), @CouponRemark nvarchar(100),
    @IsMemDay nvarchar(100), @IsMemBonus nvarchar(100), @sAllowGST nvarchar(100), @fGSTAmt decimal(18,4),
    @fGSTRate decimal(18,4), @GSTAcc nvarchar(100), @GSTDept nvarchar(100), @DeleteLogin nvarchar(100),
    @fLocalGSTAmt decimal(18,4), @IsOnlineVOC nvarchar(100), @IsRoundCents nvarchar(100), @RoundAmt decimal(18,4),
    @RoundDept nvarchar(100), @RoundAcc nvarchar(100), @RefundReceiptNo nvarchar(100), @IsGstReg nvarchar(100),
    @IsGstPrice nvarchar(100), @CentsAdj decimal(18,4), @LocalCentsAdj decimal(18,4), @fGstAdj decimal(18,4),
    @fLocalGstAdj decimal(18,4), @IsIntegrate nvarchar(100), @DepositNo nvarchar(100), @IsCheque nvarchar(100),
    @IsExportCSV nvarchar(100), @fGSTAmtExc decimal(18,4), @fLocalGSTAmtExc decimal(18,4), @IsImpExp nvarchar(100),
    @IsCapGoods nvarchar(100), @Tax1fGSTAmt decimal(18,4), @Tax1WGST decimal(18,4), @Tax1WOGST decimal(18,4),
    @IsTax1CompoundTax nvarchar(100), @Tax1AcGstTaxCode nvarchar(100) AS
Insert Into AcCSMiCenterUpload Values (
    @DocumentNo, @CardID, @DocumentDate, @SalesPerson, @Area, @ShipVia, @ShipAttention, @ShipAddress1, @ShipAddress2,
    @ShipAddress3, @ShipAddress4, @ShipTel1, @ShipTel2, @Amount, @Discount, @Tax, @Remark, @JobNo, @ControlAccount,
    @ControlDepartment, @DiscountAccount, @DiscountDepartment, @TaxAccount, @TaxDepartment, @TrxDate, @CreateBy,
    @CreateDate, @EditBy, @EditDate, @Counter, @Mirror_Front, @Mirror_Side1, @Mirror_Side2, @Mirror_Side3,
    @Mirror_Back, @Mirror_7Half, @Mirror_Other, @Install_Front_By, @Install_Side1_By, @Install_Side2_By,
    @Install_Side3_By, @Install_Back_By, @Install_7Half_By, @Install_Other_By, @Mechanic, @NewMileage, @LastMileage,
    @SalesOrder, @Package, @Card, @CardAccount, @BankCharges, @BankChargesAcc, @Cash, @Other, @OtherAccount,
    @DepositDate, @ReceiptNo, @Deposit, @CashDepartment, @CashRemark, @CardDepartment, @CardRemark, @OtherDepartment,
    @OtherRemark, @BankChargesDept, @BankChargesRemark, @ServiceID, @ServiceDesc, @TableNo, @POSCash, @Terminal,
    @Cashier, @TotalQty, @IsHold, @Tax1, @Tax1Account, @Tax1Department, @BankChargesType, @ReceiptType, @AllowPoint,
    @Point1, @Point2, @Point3, @PointMethod, @CollectionDate, @Points, @PointAmount, @Currency, @ExchangeRate, @IsPOS,
    @ExcludeDiscount, @Void, @CreditTermLogin, @ControlComm, @CardComm, @OtherComm, @Change, @OtherBalAcc,
    @OtherBalDept, @VatDate, @VatTrxDate, @IsEnableVat, @IsVatInclude, @VatType, @VatRate, @ApprovalCode, @CardType,
    @SupervisorLogin, @DocumentTime, @CardNo, @OtherBalance, @Point4, @VoidLogin, @DiscountLogin, @HandPhone,
    @VoucherAccount, @VoucherDepartment, @Voucher, @VoucherRemark, @CouponAccount, @CouponDepartment, @Coupon,
    @CouponRemark, @IsMemDay, @IsMemBonus, @sAllowGST, @fGSTAmt, @fGSTRate, @GSTAcc, @GSTDept, @DeleteLogin,
    @fLocalGSTAmt, @IsOnlineVOC, @IsRoundCents, @RoundAmt, @RoundDept, @RoundAcc, @RefundReceiptNo, @IsGstReg,
    @IsGstPrice, @CentsAdj, @LocalCentsAdj, @fGstAdj, @fLocalGstAdj, @IsIntegrate, @DepositNo, @IsCheque,
    @IsExportCSV, @fGSTAmtExc, @fLocalGSTAmtExc, @IsImpExp, @IsCapGoods, @Tax1fGSTAmt, @Tax1WGST, @Tax1WOGST,
    @IsTax1CompoundTax, @Tax1AcGstTaxCode)
GO
CREATE TABLE AcCSDiCenterUpload (
    DocumentNo nvarchar(50) NOT NULL, ItemNo decimal(18,4), StockID nvarchar(100), Qty decimal(18,4),
    Cost decimal(18,4), Price decimal(18,4), Discount decimal(18,4), Notes nvarchar(100), Account nvarchar(100),
    Department nvarchar(100), CreateBy nvarchar(100), CreateDate datetime, EditBy nvarchar(100), EditDate datetime,
    Discount1 decimal(18,4), Discount2 decimal(18,4), CalTax decimal(18,4), Mechanic1 nvarchar(100),
    Commission1 decimal(18,4), Mechanic2 nvarchar(100), Commission2 decimal(18,4), UOM nvarchar(100),
    BaseUom nvarchar(100), Operator nvarchar(100), Conversion_Rate decimal(18,4), UomQty decimal(18,4),
    MatchType nvarchar(100), MatchDocument nvarchar(100), Item decimal(18,4), JobNo nvarchar(100), FOC nvarchar(100),
    StkPoint1 decimal(18,4), StkPoint2 decimal(18,4), StkPoint3 decimal(18,4), StkPointMethod nvarchar(100),
    IsWeight nvarchar(100), MixID nvarchar(100), BatchNo nvarchar(100), ExpiryDate datetime, IsPwp nvarchar(100),
    IsFreeOne nvarchar(100), MinPriceLogin nvarchar(100), PriceCommissionRate decimal(18,4), TradeIn nvarchar(100),
    RefNo nvarchar(100), Brand nvarchar(100), ItemCardComm decimal(18,4), OriginalCost decimal(18,4),
    ISBN nvarchar(100), StkCurrency nvarchar(100), StkRate decimal(18,4), ForeignPrice decimal(18,4),
    GWeight decimal(18,4), ItemAmount decimal(18,4), ItemTotal decimal(18,4), NegativeQtyLogin nvarchar(100),
    RHeight decimal(18,4), RWidth decimal(18,4), RPrice decimal(18,4), RSquare nvarchar(100), StkPoint4 decimal(18,4),
    StkPoints decimal(18,4), StkPointAmt decimal(18,4), IsWeightItem nvarchar(100), IsVoid nvarchar(100),
    Package nvarchar(100), PackageItemNo decimal(18,4), DiscountLogin nvarchar(100), RecNo nvarchar(100),
    FirstCost decimal(18,4), RowNo decimal(18,4), MinimumPrice decimal(18,4), PromoType nvarchar(100),
    SmCode nvarchar(100), IsMemDisc nvarchar(100), BonusRate decimal(18,4), fGSTAmt decimal(18,4),
    sIsGSTCom nvarchar(100), ChgPriceLogin nvarchar(100), MaxDiscPercD decimal(18,4), SuperDiscount decimal(18,4),
    SuperDiscountPerc decimal(18,4), fLocalGSTAmt decimal(18,4), MaxDiscD decimal(18,4), GSTAccD nvarchar(100),
    GSTRateD decimal(18,4), GSTDeptD nvarchar(100), PriceInput decimal(18,4), PriceWGST decimal(18,4),
    PriceWOGST decimal(18,4), DiscWGST decimal(18,4), DiscWOGST decimal(18,4), ItemTotalWGST decimal(18,4),
    IsZeroPriceTradeIn nvarchar(100), IsSerialNoFrTradeIn nvarchar(100), sIsGSTItem nvarchar(100),
    AcGstTaxCode nvarchar(100), IsGSTTaxExc nvarchar(100), PRIMARY KEY (DocumentNo, ItemNo))
GO
CREATE PROCEDURE pfICenterSyncAcCSDiCenterUploadInsert
    @DocumentNo nvarchar(50), @ItemNo decimal(18,4), @StockID nvarchar(100), @Qty decimal(18,4), @Cost decimal(18,4),
    @Price decimal(18,4), @Discount decimal(18,4), @Notes nvarchar(100), @Account nvarchar(100),
    @Department nvarchar(100), @CreateBy nvarchar(100), @CreateDate datetime, @EditBy nvarchar(100),
    @EditDate datetime, @Discount1 decimal(18,4), @Discount2 decimal(18,4), @CalTax decimal(18,4),
    @Mechanic1 nvarchar(100), @Commission1 decimal(18,4), @Mechanic2 nvarchar(100), @Commission2 decimal(18,4),
    @UOM nvarchar(100), @BaseUom nvarchar(100), @Operator nvarchar(100), @Conversion_Rate decimal(18,4),
    @UomQty decimal(18,4), @MatchType nvarchar(100), @MatchDocument nvarchar(100), @Item decimal(18,4),
    @JobNo nvarchar(100), @FOC nvarchar(100), @StkPoint1 decimal(18,4), @StkPoint2 decimal(18,4),
    @StkPoint3 decimal(18,4), @StkPointMethod nvarchar(100), @IsWeight nvarchar(100), @MixID nvarchar(100),
    @BatchNo nvarchar(100), @ExpiryDate datetime, @IsPwp nvarchar(100), @IsFreeOne nvarchar(100),
    @MinPriceLogin nvarchar(100), @PriceCommissionRate decimal(18,4), @TradeIn nvarchar(100), @RefNo nvarchar(100),
    @Brand nvarchar(100), @ItemCardComm decimal(18,4), @OriginalCost decimal(18,4), @ISBN nvarchar(100),
    @StkCurrency nvarchar(100), @StkRate decimal(18,4), @ForeignPrice decimal(18,4), @GWeight decimal(18,4),
    @ItemAmount decimal(18,4), @ItemTotal decimal(18,4), @NegativeQtyLogin nvarchar(100), @RHeight decimal(18,4),
    @RWidth decimal(18,4), @RPrice decimal(18,4), @RSquare nvarchar(100), @StkPoint4 decimal(18,4),
    @StkPoints decimal(18,4), @StkPointAmt decimal(18,4), @IsWeightItem nvarchar(100), @IsVoid nvarchar(100),
    @Package nvarchar(100), @PackageItemNo decimal(18,4), @DiscountLogin nvarchar(100), @RecNo nvarchar(100),
    @FirstCost decimal(18,4), @RowNo decimal(18,4), @MinimumPrice decimal(18,4), @PromoType nvarchar(100),
    @SmCode nvarchar(100), @IsMemDisc nvarchar(100), @BonusRate decimal(18,4), @fGSTAmt decimal(18,4),
    @sIsGSTCom nvarchar(100), @ChgPriceLogin nvarchar(100), @MaxDiscPercD decimal(18,4), @SuperDiscount decimal(18,4),
    @SuperDiscountPerc decimal(18,4), @fLocalGSTAmt decimal(18,4), @MaxDiscD decimal(18,4), @GSTAccD nvarchar(100),
    @GSTRateD decimal(18,4), @GSTDeptD nvarchar(100), @PriceInput decimal(18,4), @PriceWGST decimal(18,4),
    @PriceWOGST decimal(18,4), @DiscWGST decimal(18,4), @DiscWOGST decimal(18,4), @ItemTotalWGST decimal(18,4),
    @IsZeroPriceTradeIn nvarchar(100), @IsSerialNoFrTradeIn nvarchar(100), @sIsGSTItem nvarchar(100),
    @AcGstTaxCode nvarchar(100), @IsGSTTaxExc nvarchar(100) AS
Insert Into AcCSDiCenterUpload Values (
    @DocumentNo, @ItemNo, @StockID, @Qty, @Cost, @Price, @Discount, @Notes, @Account, @Department, @CreateBy,
    @CreateDate, @EditBy, @EditDate, @Discount1, @Discount2, @CalTax, @Mechanic1, @Commission1, @Mechanic2,
    @Commission2, @UOM, @BaseUom, @Operator, @Conversion_Rate, @UomQty, @MatchType, @MatchDocument, @Item, @JobNo,
    @FOC, @StkPoint1, @StkPoint2, @StkPoint3, @StkPointMethod, @IsWeight, @MixID, @BatchNo, @ExpiryDate, @IsPwp,
    @IsFreeOne, @MinPriceLogin, @PriceCommissionRate, @TradeIn, @RefNo, @Brand, @ItemCardComm, @OriginalCost, @ISBN,
    @StkCurrency, @StkRate, @ForeignPrice, @GWeight, @ItemAmount, @ItemTotal, @NegativeQtyLogin, @RHeight, @RWidth,
    @RPrice, @RSquare, @StkPoint4, @StkPoints, @StkPointAmt, @IsWeightItem, @IsVoid, @Package, @PackageItemNo,
    @DiscountLogin, @RecNo, @FirstCost, @RowNo, @MinimumPrice, @PromoType, @SmCode, @IsMemDisc, @BonusRate, @fGSTAmt,
    @sIsGSTCom, @ChgPriceLogin, @MaxDiscPercD, @SuperDiscount, @SuperDiscountPerc, @fLocalGSTAmt, @MaxDiscD, @GSTAccD,
    @GSTRateD, @GSTDeptD, @PriceInput, @PriceWGST, @PriceWOGST, @DiscWGST, @DiscWOGST, @ItemTotalWGST,
    @IsZeroPriceTradeIn, @IsSerialNoFrTradeIn, @sIsGSTItem, @AcGstTaxCode, @IsGSTTaxExc)
GO
CREATE TABLE AcCSMPaymentiCenterUpload (
    DocumentNo nvarchar(50) NOT NULL, ItemNo decimal(18,4), AcPaymentCode nvarchar(100), Amount decimal(18,4),
    CardNo nvarchar(100), ApprovalCode nvarchar(100), BankCharges decimal(18,4), BankName nvarchar(100),
    CardName nvarchar(100), PaymentType nvarchar(100), GLCode nvarchar(100), PRIMARY KEY (DocumentNo, ItemNo))
GO
CREATE PROCEDURE pfICenterSyncAcCSMPaymentiCenterUploadInsert
    @DocumentNo nvarchar(50), @ItemNo decimal(18,4), @AcPaymentCode nvarchar(100), @Amount decimal(18,4),
    @CardNo nvarchar(100), @ApprovalCode nvarchar(100), @BankCharges decimal(18,4), @BankName nvarchar(100),
    @CardName nvarchar(100), @PaymentType nvarchar(100), @GLCode nvarchar(100) AS
Insert Into AcCSMPaymentiCenterUpload Values (
    @DocumentNo, @ItemNo, @AcPaymentCode, @Amount, @CardNo, @ApprovalCode, @BankCharges, @BankName, @CardName,
    @PaymentType, @GLCode)
GO

-- ==== Member Point Posting and ReSync Member Point (sql90020SyncMemberPoint, sql90060ReSyncMemberPoint) ====
-- Point adjustment documents (SyncMemberPoint writes one per day) and the card point history they are posted to.
CREATE TABLE AcPointAdjM (DocumentNo nvarchar(20) NOT NULL PRIMARY KEY, DocumentDate datetime, Remark nvarchar(200), TotalPoint decimal(18,4),
    JobNo nvarchar(20), Counter nvarchar(20), CreateBy nvarchar(20), CreateDate datetime, EditBy nvarchar(20), EditDate datetime,
    PlusMinus nvarchar(1), AdjustmentType nvarchar(10), TotalPlusPoint decimal(18,4), TotalMinusPoint decimal(18,4), TrxDate datetime)
GO
CREATE TABLE AcPointAdjD (DocumentNo nvarchar(20) NOT NULL, ItemNo int NOT NULL, Point decimal(18,4), Notes nvarchar(200), CreateBy nvarchar(20),
    CreateDate datetime, EditBy nvarchar(20), EditDate datetime, JobNo nvarchar(20), AdjustmentType nvarchar(10), CardID nvarchar(20),
    Counter nvarchar(20), PointMethod nvarchar(20), PlusMinus nvarchar(1), BalancePoint decimal(18,4), MemberNumber nvarchar(50),
    PRIMARY KEY (DocumentNo, ItemNo))
GO
CREATE TABLE AcPointHistory (DocumentNo nvarchar(20), DocumentDate datetime, CardID nvarchar(20), PointCollected decimal(18,4))
GO
CREATE PROCEDURE pfICenterSyncAcPointAdjMIsExists @DocumentNo nvarchar(20) AS
Select DocumentNo From AcPointAdjM Where DocumentNo = @DocumentNo
GO
CREATE PROCEDURE pfICenterSyncAcPointAdjDAddNewUpdateExists @DocumentNo nvarchar(20), @ItemNo int, @Point decimal(18,4), @Notes nvarchar(200),
    @CreateBy nvarchar(20), @CreateDate datetime, @EditBy nvarchar(20), @EditDate datetime, @JobNo nvarchar(20), @AdjustmentType nvarchar(10),
    @CardID nvarchar(20), @Counter nvarchar(20), @PointMethod nvarchar(20), @PlusMinus nvarchar(1), @BalancePoint decimal(18,4), @MemberNumber nvarchar(50) AS
IF EXISTS (Select 1 From AcPointAdjD Where DocumentNo = @DocumentNo And ItemNo = @ItemNo)
    Update AcPointAdjD Set Point = @Point, Notes = @Notes, EditBy = @EditBy, EditDate = @EditDate, JobNo = @JobNo, AdjustmentType = @AdjustmentType,
        CardID = @CardID, Counter = @Counter, PointMethod = @PointMethod, PlusMinus = @PlusMinus, BalancePoint = @BalancePoint, MemberNumber = @MemberNumber
    Where DocumentNo = @DocumentNo And ItemNo = @ItemNo
ELSE
    Insert Into AcPointAdjD (DocumentNo, ItemNo, Point, Notes, CreateBy, CreateDate, EditBy, EditDate, JobNo, AdjustmentType, CardID, Counter, PointMethod, PlusMinus, BalancePoint, MemberNumber)
    Values (@DocumentNo, @ItemNo, @Point, @Notes, @CreateBy, @CreateDate, @EditBy, @EditDate, @JobNo, @AdjustmentType, @CardID, @Counter, @PointMethod, @PlusMinus, @BalancePoint, @MemberNumber)
GO
-- Insert only (the caller numbers the line after the document's last one).
CREATE PROCEDURE pfICenterSyncAcPointAdjDAddNewUpdateExistsByItemNo @DocumentNo nvarchar(20), @ItemNo int, @Point decimal(18,4), @Notes nvarchar(200),
    @CreateBy nvarchar(20), @CreateDate datetime, @EditBy nvarchar(20), @EditDate datetime, @JobNo nvarchar(20), @AdjustmentType nvarchar(10),
    @CardID nvarchar(20), @Counter nvarchar(20), @PointMethod nvarchar(20), @PlusMinus nvarchar(1), @BalancePoint decimal(18,4), @MemberNumber nvarchar(50) AS
Insert Into AcPointAdjD (DocumentNo, ItemNo, Point, Notes, CreateBy, CreateDate, EditBy, EditDate, JobNo, AdjustmentType, CardID, Counter, PointMethod, PlusMinus, BalancePoint, MemberNumber)
Values (@DocumentNo, @ItemNo, @Point, @Notes, @CreateBy, @CreateDate, @EditBy, @EditDate, @JobNo, @AdjustmentType, @CardID, @Counter, @PointMethod, @PlusMinus, @BalancePoint, @MemberNumber)
GO
CREATE PROCEDURE pfICenterSyncAcPointAdjMAddNewUpdateExists @DocumentNo nvarchar(20), @DocumentDate datetime, @Remark nvarchar(200), @TotalPoint decimal(18,4),
    @JobNo nvarchar(20), @Counter nvarchar(20), @CreateBy nvarchar(20), @CreateDate datetime, @EditBy nvarchar(20), @EditDate datetime, @PlusMinus nvarchar(1),
    @AdjustmentType nvarchar(10), @TotalPlusPoint decimal(18,4), @TotalMinusPoint decimal(18,4), @TrxDate datetime AS
IF EXISTS (Select 1 From AcPointAdjM Where DocumentNo = @DocumentNo)
    Update AcPointAdjM Set DocumentDate = @DocumentDate, Remark = @Remark, TotalPoint = @TotalPoint, JobNo = @JobNo, Counter = @Counter, EditBy = @EditBy,
        EditDate = @EditDate, PlusMinus = @PlusMinus, AdjustmentType = @AdjustmentType, TotalPlusPoint = @TotalPlusPoint, TotalMinusPoint = @TotalMinusPoint, TrxDate = @TrxDate
    Where DocumentNo = @DocumentNo
ELSE
    Insert Into AcPointAdjM (DocumentNo, DocumentDate, Remark, TotalPoint, JobNo, Counter, CreateBy, CreateDate, EditBy, EditDate, PlusMinus, AdjustmentType, TotalPlusPoint, TotalMinusPoint, TrxDate)
    Values (@DocumentNo, @DocumentDate, @Remark, @TotalPoint, @JobNo, @Counter, @CreateBy, @CreateDate, @EditBy, @EditDate, @PlusMinus, @AdjustmentType, @TotalPlusPoint, @TotalMinusPoint, @TrxDate)
GO
-- Posts a document's lines to the point history (again as a whole when it is posted again) and sets each of its cards'
-- balance (PointBal1) and accumulated points (PointBal2, the points earned) from that history.
CREATE PROCEDURE pfPostTrxMemberPointAdj @DocumentNo nvarchar(20), @DocumentGroup nvarchar(20) AS
Delete From AcPointHistory Where DocumentNo = @DocumentNo
Insert Into AcPointHistory (DocumentNo, DocumentDate, CardID, PointCollected)
Select d.DocumentNo, m.DocumentDate, d.CardID, d.Point From AcPointAdjD d Join AcPointAdjM m On m.DocumentNo = d.DocumentNo Where d.DocumentNo = @DocumentNo
Update AcCard Set PointBal1 = (Select IsNull(Sum(h.PointCollected), 0) From AcPointHistory h Where h.CardID = AcCard.Code),
    PointBal2 = (Select IsNull(Sum(h.PointCollected), 0) From AcPointHistory h Where h.CardID = AcCard.Code And h.PointCollected > 0)
Where Code In (Select CardID From AcPointAdjD Where DocumentNo = @DocumentNo)
GO

GO

-- ==== Deposit Sales (sql90040SyncDepositSales) ====
-- The deposits that SyncDepositSales uploads from i-Center, one insert procedure per table (the procedure's arguments
-- in column order). Exec PfPostICenterDepositUpload, which posts them on, is left to the stand-in: it records each call
-- as a row in a table of that name.
CREATE TABLE AcCSMDepositiCenterUpload (
    DocumentNo nvarchar(50) NOT NULL, CardID nvarchar(100), DocumentDate datetime, SalesPerson nvarchar(100),
    Area nvarchar(100), ShipVia nvarchar(100), ShipAttention nvarchar(100), ShipAddress1 nvarchar(100),
    ShipAddress2 nvarchar(100), ShipAddress3 nvarchar(100), ShipAddress4 nvarchar(100), ShipTel1 nvarchar(100),
    ShipTel2 nvarchar(100), Amount decimal(18,4), Discount decimal(18,4), Tax decimal(18,4), Remark nvarchar(100),
    JobNo nvarchar(100), ControlAccount nvarchar(100), ControlDepartment nvarchar(100), DiscountAccount nvarchar(100),
    DiscountDepartment nvarchar(100), TaxAccount nvarchar(100), TaxDepartment nvarchar(100), TrxDate datetime,
    CreateBy nvarchar(100), CreateDate datetime, EditBy nvarchar(100), EditDate datetime, Counter nvarchar(100),
    Mirror_Front nvarchar(100), Mirror_Side1 nvarchar(100), Mirror_Side2 nvarchar(100), Mirror_Side3 nvarchar(100),
    Mirror_Back nvarchar(100), Mirror_7Half nvarchar(100), Mirror_Other nvarchar(100), Install_Front_By nvarchar(100),
    Install_Side1_By nvarchar(100), Install_Side2_By nvarchar(100), Install_Side3_By nvarchar(100),
    Install_Back_By nvarchar(100), Install_7Half_By nvarchar(100), Install_Other_By nvarchar(100),
    Mechanic nvarchar(100), NewMileage decimal(18,4), LastMileage decimal(18,4), SalesOrder nvarchar(100),
    Package nvarchar(100), Card decimal(18,4), CardAccount nvarchar(100), BankCharges decimal(18,4),
    BankChargesAcc nvarchar(100), Cash decimal(18,4), Other decimal(18,4), OtherAccount nvarchar(100),
    DepositDate datetime, ReceiptNo nvarchar(100), Deposit decimal(18,4), CashDepartment nvarchar(100),
    CashRemark nvarchar(100), CardDepartment nvarchar(100), CardRemark nvarchar(100), OtherDepartment nvarchar(100),
    OtherRemark nvarchar(100), BankChargesDept nvarchar(100), BankChargesRemark nvarchar(100), ServiceID nvarchar(100),
    ServiceDesc nvarchar(100), TableNo nvarchar(100), POSCash decimal(18,4), Terminal nvarchar(100),
    Cashier nvarchar(100), TotalQty decimal(18,4), IsHold nvarchar(100), Tax1 decimal(18,4), Tax1Account nvarchar(100),
    Tax1Department nvarchar(100), BankChargesType nvarchar(100), ReceiptType nvarchar(100), AllowPoint nvarchar(100),
    Point1 decimal(18,4), Point2 decimal(18,4), Point3 decimal(18,4), PointMethod nvarchar(100),
    CollectionDate datetime, Points decimal(18,4), PointAmount decimal(18,4), Currency nvarchar(100),
    ExchangeRate decimal(18,4), IsPOS nvarchar(100), ExcludeDiscount nvarchar(100), Void nvarchar(100),
    CreditTermLogin nvarchar(100), ControlComm decimal(18,4), CardComm decimal(18,4), OtherComm decimal(18,4),
    Change decimal(18,4), OtherBalAcc nvarchar(100), OtherBalDept nvarchar(100), VatDate datetime, VatTrxDate datetime,
    IsEnableVat nvarchar(100), IsVatInclude nvarchar(100), VatType nvarchar(100), VatRate decimal(18,4),
    ApprovalCode nvarchar(100), CardType nvarchar(100), SupervisorLogin nvarchar(100), DocumentTime datetime,
    CardNo nvarchar(100), OtherBalance decimal(18,4), Point4 decimal(18,4), VoidLogin nvarchar(100),
    DiscountLogin nvarchar(100), HandPhone nvarchar(100), VoucherAccount nvarchar(100),
    VoucherDepartment nvarchar(100), Voucher decimal(18,4), VoucherRemark nvarchar(100), CouponAccount nvarchar(100),
    CouponDepartment nvarchar(100), Coupon decimal(18,4), CouponRemark nvarchar(100), IsMemDay nvarchar(100),
    IsMemBonus nvarchar(100), sAllowGST nvarchar(100), fGSTAmt decimal(18,4), fGSTRate decimal(18,4),
    GSTAcc nvarchar(100), GSTDept nvarchar(100), DeleteLogin nvarchar(100), fLocalGSTAmt decimal(18,4),
    IsOnlineVOC nvarchar(100), IsRoundCents nvarchar(100), RoundAmt decimal(18,4), RoundDept nvarchar(100),
    RoundAcc nvarchar(100), RefundReceiptNo nvarchar(100), IsGstReg nvarchar(100), IsGstPrice nvarchar(100),
    CentsAdj decimal(18,4), LocalCentsAdj decimal(18,4), fGstAdj decimal(18,4), fLocalGstAdj decimal(18,4),
    IsIntegrate nvarchar(100), DepositNo nvarchar(100), IsCheque nvarchar(100), IsExportCSV nvarchar(100),
    fGSTAmtExc decimal(18,4), fLocalGSTAmtExc decimal(18,4), IsImpExp nvarchar(100), IsCapGoods nvarchar(100),
    Tax1fGSTAmt decimal(18,4), Tax1WGST decimal(18,4), Tax1WOGST decimal(18,4), IsTax1CompoundTax nvarchar(100),
    Tax1AcGstTaxCode nvarchar(100), DocumentStatus nvarchar(100), RefNo nvarchar(100), DepositCollectionDate datetime,
    IsDepositVoid nvarchar(100), DepositRemark nvarchar(100), IsDepositRefund nvarchar(100),
    AmountDepositGSTAmount decimal(18,4), PRIMARY KEY (DocumentNo))
GO
CREATE PROCEDURE pfICenterSyncAcCSMDepositiCenterUploadInsert
    @DocumentNo nvarchar(100), @CardID nvarchar(100), @DocumentDate datetime, @SalesPerson nvarchar(100),
    @Area nvarchar(100), @ShipVia nvarchar(100), @ShipAttention nvarchar(100), @ShipAddress1 nvarchar(100),
    @ShipAddress2 nvarchar(100), @ShipAddress3 nvarchar(100), @ShipAddress4 nvarchar(100), @ShipTel1 nvarchar(100),
    @ShipTel2 nvarchar(100), @Amount decimal(18,4), @Discount decimal(18,4), @Tax decimal(18,4), @Remark nvarchar(100),
    @JobNo nvarchar(100), @ControlAccount nvarchar(100), @ControlDepartment nvarchar(100),
    @DiscountAccount nvarchar(100), @DiscountDepartment nvarchar(100), @TaxAccount nvarchar(100),
    @TaxDepartment nvarchar(100), @TrxDate datetime, @CreateBy nvarchar(100), @CreateDate datetime,
    @EditBy nvarchar(100), @EditDate datetime, @Counter nvarchar(100), @Mirror_Front nvarchar(100),
    @Mirror_Side1 nvarchar(100), @Mirror_Side2 nvarchar(100), @Mirror_Side3 nvarchar(100), @Mirror_Back nvarchar(100),
    @Mirror_7Half nvarchar(100), @Mirror_Other nvarchar(100), @Install_Front_By nvarchar(100),
    @Install_Side1_By nvarchar(100), @Install_Side2_By nvarchar(100), @Install_Side3_By nvarchar(100),
    @Install_Back_By nvarchar(100), @Install_7Half_By nvarchar(100), @Install_Other_By nvarchar(100),
    @Mechanic nvarchar(100), @NewMileage decimal(18,4), @LastMileage decimal(18,4), @SalesOrder nvarchar(100),
    @Package nvarchar(100), @Card decimal(18,4), @CardAccount nvarchar(100), @BankCharges decimal(18,4),
    @BankChargesAcc nvarchar(100), @Cash decimal(18,4), @Other decimal(18,4), @OtherAccount nvarchar(100),
    @DepositDate datetime, @ReceiptNo nvarchar(100), @Deposit decimal(18,4), @CashDepartment nvarchar(100),
    @CashRemark nvarchar(100), @CardDepartment nvarchar(100), @CardRemark nvarchar(100),
    @OtherDepartment nvarchar(100), @OtherRemark nvarchar(100), @BankChargesDept nvarchar(100),
    @BankChargesRemark nvarchar(100), @ServiceID nvarchar(100), @ServiceDesc nvarchar(100), @TableNo nvarchar(100),
    @POSCash decimal(18,4), @Terminal nvarchar(100), @Cashier nvarchar(100), @TotalQty decimal(18,4),
    @IsHold nvarchar(100), @Tax1 decimal(18,4), @Tax1Account nvarchar(100), @Tax1Department nvarchar(100),
    @BankChargesType nvarchar(100), @ReceiptType nvarchar(100), @AllowPoint nvarchar(100), @Point1 decimal(18,4),
    @Point2 decimal(18,4), @Point3 decimal(18,4), @PointMethod nvarchar(100), @CollectionDate datetime,
    @Points decimal(18,4), @PointAmount decimal(18,4), @Currency nvarchar(100), @ExchangeRate decimal(18,4),
    @IsPOS nvarchar(100), @ExcludeDiscount nvarchar(100), @Void nvarchar(100), @CreditTermLogin nvarchar(100),
    @ControlComm decimal(18,4), @CardComm decimal(18,4), @OtherComm decimal(18,4), @Change decimal(18,4),
    @OtherBalAcc nvarchar(100), @OtherBalDept nvarchar(100), @VatDate datetime, @VatTrxDate datetime,
    @IsEnableVat nvarchar(100), @IsVatInclude nvarchar(100), @VatType nvarchar(100), @VatRate decimal(18,4),
    @ApprovalCode nvarchar(100), @CardType nvarchar(100), @SupervisorLogin nvarchar(100), @DocumentTime datetime,
    @CardNo nvarchar(100), @OtherBalance decimal(18,4), @Point4 decimal(18,4), @VoidLogin nvarchar(100),
    @DiscountLogin nvarchar(100), @HandPhone nvarchar(100), @VoucherAccount nvarchar(100),
    @VoucherDepartment nvarchar(100), @Voucher decimal(18,4), @VoucherRemark nvarchar(100),
    @CouponAccount nvarchar(100), @CouponDepartment nvarchar(100), @Coupon decimal(18,4), @CouponRemark nvarchar(100),
    @IsMemDay nvarchar(100), @IsMemBonus nvarchar(100), @sAllowGST nvarchar(100), @fGSTAmt decimal(18,4),
    @fGSTRate decimal(18,4), @GSTAcc nvarchar(100), @GSTDept nvarchar(100), @DeleteLogin nvarchar(100),
    @fLocalGSTAmt decimal(18,4), @IsOnlineVOC nvarchar(100), @IsRoundCents nvarchar(100), @RoundAmt decimal(18,4),
    @RoundDept nvarchar(100), @RoundAcc nvarchar(100), @RefundReceiptNo nvarchar(100), @IsGstReg nvarchar(100),
    @IsGstPrice nvarchar(100), @CentsAdj decimal(18,4), @LocalCentsAdj decimal(18,4), @fGstAdj decimal(18,4),
    @fLocalGstAdj decimal(18,4), @IsIntegrate nvarchar(100), @DepositNo nvarchar(100), @IsCheque nvarchar(100),
    @IsExportCSV nvarchar(100), @fGSTAmtExc decimal(18,4), @fLocalGSTAmtExc decimal(18,4), @IsImpExp nvarchar(100),
    @IsCapGoods nvarchar(100), @Tax1fGSTAmt decimal(18,4), @Tax1WGST decimal(18,4), @Tax1WOGST decimal(18,4),
    @IsTax1CompoundTax nvarchar(100), @Tax1AcGstTaxCode nvarchar(100), @DocumentStatus nvarchar(100),
    @RefNo nvarchar(100), @DepositCollectionDate datetime, @IsDepositVoid nvarchar(100), @DepositRemark nvarchar(100),
    @IsDepositRefund nvarchar(100), @AmountDepositGSTAmount decimal(18,4) AS
Insert Into AcCSMDepositiCenterUpload Values (
    @DocumentNo, @CardID, @DocumentDate, @SalesPerson, @Area, @ShipVia, @ShipAttention, @ShipAddress1, @ShipAddress2,
    @ShipAddress3, @ShipAddress4, @ShipTel1, @ShipTel2, @Amount, @Discount, @Tax, @Remark, @JobNo, @ControlAccount,
    @ControlDepartment, @DiscountAccount, @DiscountDepartment, @TaxAccount, @TaxDepartment, @TrxDate, @CreateBy,
    @CreateDate, @EditBy, @EditDate, @Counter, @Mirror_Front, @Mirror_Side1, @Mirror_Side2, @Mirror_Side3,
    @Mirror_Back, @Mirror_7Half, @Mirror_Other, @Install_Front_By, @Install_Side1_By, @Install_Side2_By,
    @Install_Side3_By, @Install_Back_By, @Install_7Half_By, @Install_Other_By, @Mechanic, @NewMileage, @LastMileage,
    @SalesOrder, @Package, @Card, @CardAccount, @BankCharges, @BankChargesAcc, @Cash, @Other, @OtherAccount,
    @DepositDate, @ReceiptNo, @Deposit, @CashDepartment, @CashRemark, @CardDepartment, @CardRemark, @OtherDepartment,
    @OtherRemark, @BankChargesDept, @BankChargesRemark, @ServiceID, @ServiceDesc, @TableNo, @POSCash, @Terminal,
    @Cashier, @TotalQty, @IsHold, @Tax1, @Tax1Account, @Tax1Department, @BankChargesType, @ReceiptType, @AllowPoint,
    @Point1, @Point2, @Point3, @PointMethod, @CollectionDate, @Points, @PointAmount, @Currency, @ExchangeRate, @IsPOS,
    @ExcludeDiscount, @Void, @CreditTermLogin, @ControlComm, @CardComm, @OtherComm, @Change, @OtherBalAcc,
    @OtherBalDept, @VatDate, @VatTrxDate, @IsEnableVat, @IsVatInclude, @VatType, @VatRate, @ApprovalCode, @CardType,
    @SupervisorLogin, @DocumentTime, @CardNo, @OtherBalance, @Point4, @VoidLogin, @DiscountLogin, @HandPhone,
    @VoucherAccount, @VoucherDepartment, @Voucher, @VoucherRemark, @CouponAccount, @CouponDepartment, @Coupon,
    @CouponRemark, @IsMemDay, @IsMemBonus, @sAllowGST, @fGSTAmt, @fGSTRate, @GSTAcc, @GSTDept, @DeleteLogin,
    @fLocalGSTAmt, @IsOnlineVOC, @IsRoundCents, @RoundAmt, @RoundDept, @RoundAcc, @RefundReceiptNo, @IsGstReg,
    @IsGstPrice, @CentsAdj, @LocalCentsAdj, @fGstAdj, @fLocalGstAdj, @IsIntegrate, @DepositNo, @IsCheque, @IsExportCSV,
    @fGSTAmtExc, @fLocalGSTAmtExc, @IsImpExp, @IsCapGoods, @Tax1fGSTAmt, @Tax1WGST, @Tax1WOGST, @IsTax1CompoundTax,
    @Tax1AcGstTaxCode, @DocumentStatus, @RefNo, @DepositCollectionDate, @IsDepositVoid, @DepositRemark,
    @IsDepositRefund, @AmountDepositGSTAmount)
GO
CREATE TABLE AcCSDDepositiCenterUpload (
    DocumentNo nvarchar(50) NOT NULL, ItemNo decimal(18,4), StockID nvarchar(100), Qty decimal(18,4),
    Cost decimal(18,4), Price decimal(18,4), Discount decimal(18,4), Notes nvarchar(100), Account nvarchar(100),
    Department nvarchar(100), CreateBy nvarchar(100), CreateDate datetime, EditBy nvarchar(100), EditDate datetime,
    Discount1 decimal(18,4), Discount2 decimal(18,4), CalTax decimal(18,4), Mechanic1 nvarchar(100),
    Commission1 decimal(18,4), Mechanic2 nvarchar(100), Commission2 decimal(18,4), UOM nvarchar(100),
    BaseUom nvarchar(100), Operator nvarchar(100), Conversion_Rate decimal(18,4), UomQty decimal(18,4),
    MatchType nvarchar(100), MatchDocument nvarchar(100), Item decimal(18,4), JobNo nvarchar(100), FOC nvarchar(100),
    StkPoint1 decimal(18,4), StkPoint2 decimal(18,4), StkPoint3 decimal(18,4), StkPointMethod nvarchar(100),
    IsWeight nvarchar(100), MixID nvarchar(100), BatchNo nvarchar(100), ExpiryDate datetime, IsPwp nvarchar(100),
    IsFreeOne nvarchar(100), MinPriceLogin nvarchar(100), PriceCommissionRate decimal(18,4), TradeIn nvarchar(100),
    RefNo nvarchar(100), Brand nvarchar(100), ItemCardComm decimal(18,4), OriginalCost decimal(18,4),
    ISBN nvarchar(100), StkCurrency nvarchar(100), StkRate decimal(18,4), ForeignPrice decimal(18,4),
    GWeight decimal(18,4), ItemAmount decimal(18,4), ItemTotal decimal(18,4), NegativeQtyLogin nvarchar(100),
    RHeight decimal(18,4), RWidth decimal(18,4), RPrice decimal(18,4), RSquare nvarchar(100), StkPoint4 decimal(18,4),
    StkPoints decimal(18,4), StkPointAmt decimal(18,4), IsWeightItem nvarchar(100), IsVoid nvarchar(100),
    Package nvarchar(100), PackageItemNo decimal(18,4), DiscountLogin nvarchar(100), RecNo decimal(18,4),
    FirstCost decimal(18,4), RowNo decimal(18,4), MinimumPrice decimal(18,4), PromoType nvarchar(100),
    SmCode nvarchar(100), IsMemDisc nvarchar(100), BonusRate decimal(18,4), fGSTAmt decimal(18,4),
    sIsGSTCom nvarchar(100), ChgPriceLogin nvarchar(100), MaxDiscPercD decimal(18,4), SuperDiscount decimal(18,4),
    SuperDiscountPerc decimal(18,4), fLocalGSTAmt decimal(18,4), MaxDiscD decimal(18,4), GSTAccD nvarchar(100),
    GSTRateD decimal(18,4), GSTDeptD nvarchar(100), PriceInput decimal(18,4), PriceWGST decimal(18,4),
    PriceWOGST decimal(18,4), DiscWGST decimal(18,4), DiscWOGST decimal(18,4), ItemTotalWGST decimal(18,4),
    IsZeroPriceTradeIn nvarchar(100), IsSerialNoFrTradeIn nvarchar(100), sIsGSTItem nvarchar(100),
    AcGstTaxCode nvarchar(100), IsGSTTaxExc nvarchar(100), PRIMARY KEY (DocumentNo, ItemNo))
GO
CREATE PROCEDURE pfICenterSyncAcCSDDepositiCenterUploadInsert
    @DocumentNo nvarchar(100), @ItemNo decimal(18,4), @StockID nvarchar(100), @Qty decimal(18,4), @Cost decimal(18,4),
    @Price decimal(18,4), @Discount decimal(18,4), @Notes nvarchar(100), @Account nvarchar(100),
    @Department nvarchar(100), @CreateBy nvarchar(100), @CreateDate datetime, @EditBy nvarchar(100),
    @EditDate datetime, @Discount1 decimal(18,4), @Discount2 decimal(18,4), @CalTax decimal(18,4),
    @Mechanic1 nvarchar(100), @Commission1 decimal(18,4), @Mechanic2 nvarchar(100), @Commission2 decimal(18,4),
    @UOM nvarchar(100), @BaseUom nvarchar(100), @Operator nvarchar(100), @Conversion_Rate decimal(18,4),
    @UomQty decimal(18,4), @MatchType nvarchar(100), @MatchDocument nvarchar(100), @Item decimal(18,4),
    @JobNo nvarchar(100), @FOC nvarchar(100), @StkPoint1 decimal(18,4), @StkPoint2 decimal(18,4),
    @StkPoint3 decimal(18,4), @StkPointMethod nvarchar(100), @IsWeight nvarchar(100), @MixID nvarchar(100),
    @BatchNo nvarchar(100), @ExpiryDate datetime, @IsPwp nvarchar(100), @IsFreeOne nvarchar(100),
    @MinPriceLogin nvarchar(100), @PriceCommissionRate decimal(18,4), @TradeIn nvarchar(100), @RefNo nvarchar(100),
    @Brand nvarchar(100), @ItemCardComm decimal(18,4), @OriginalCost decimal(18,4), @ISBN nvarchar(100),
    @StkCurrency nvarchar(100), @StkRate decimal(18,4), @ForeignPrice decimal(18,4), @GWeight decimal(18,4),
    @ItemAmount decimal(18,4), @ItemTotal decimal(18,4), @NegativeQtyLogin nvarchar(100), @RHeight decimal(18,4),
    @RWidth decimal(18,4), @RPrice decimal(18,4), @RSquare nvarchar(100), @StkPoint4 decimal(18,4),
    @StkPoints decimal(18,4), @StkPointAmt decimal(18,4), @IsWeightItem nvarchar(100), @IsVoid nvarchar(100),
    @Package nvarchar(100), @PackageItemNo decimal(18,4), @DiscountLogin nvarchar(100), @RecNo decimal(18,4),
    @FirstCost decimal(18,4), @RowNo decimal(18,4), @MinimumPrice decimal(18,4), @PromoType nvarchar(100),
    @SmCode nvarchar(100), @IsMemDisc nvarchar(100), @BonusRate decimal(18,4), @fGSTAmt decimal(18,4),
    @sIsGSTCom nvarchar(100), @ChgPriceLogin nvarchar(100), @MaxDiscPercD decimal(18,4), @SuperDiscount decimal(18,4),
    @SuperDiscountPerc decimal(18,4), @fLocalGSTAmt decimal(18,4), @MaxDiscD decimal(18,4), @GSTAccD nvarchar(100),
    @GSTRateD decimal(18,4), @GSTDeptD nvarchar(100), @PriceInput decimal(18,4), @PriceWGST decimal(18,4),
    @PriceWOGST decimal(18,4), @DiscWGST decimal(18,4), @DiscWOGST decimal(18,4), @ItemTotalWGST decimal(18,4),
    @IsZeroPriceTradeIn nvarchar(100), @IsSerialNoFrTradeIn nvarchar(100), @sIsGSTItem nvarchar(100),
    @AcGstTaxCode nvarchar(100), @IsGSTTaxExc nvarchar(100) AS
Insert Into AcCSDDepositiCenterUpload Values (
    @DocumentNo, @ItemNo, @StockID, @Qty, @Cost, @Price, @Discount, @Notes, @Account, @Department, @CreateBy,
    @CreateDate, @EditBy, @EditDate, @Discount1, @Discount2, @CalTax, @Mechanic1, @Commission1, @Mechanic2,
    @Commission2, @UOM, @BaseUom, @Operator, @Conversion_Rate, @UomQty, @MatchType, @MatchDocument, @Item, @JobNo,
    @FOC, @StkPoint1, @StkPoint2, @StkPoint3, @StkPointMethod, @IsWeight, @MixID, @BatchNo, @ExpiryDate, @IsPwp,
    @IsFreeOne, @MinPriceLogin, @PriceCommissionRate, @TradeIn, @RefNo, @Brand, @ItemCardComm, @OriginalCost, @ISBN,
    @StkCurrency, @StkRate, @ForeignPrice, @GWeight, @ItemAmount, @ItemTotal, @NegativeQtyLogin, @RHeight, @RWidth,
    @RPrice, @RSquare, @StkPoint4, @StkPoints, @StkPointAmt, @IsWeightItem, @IsVoid, @Package, @PackageItemNo,
    @DiscountLogin, @RecNo, @FirstCost, @RowNo, @MinimumPrice, @PromoType, @SmCode, @IsMemDisc, @BonusRate, @fGSTAmt,
    @sIsGSTCom, @ChgPriceLogin, @MaxDiscPercD, @SuperDiscount, @SuperDiscountPerc, @fLocalGSTAmt, @MaxDiscD, @GSTAccD,
    @GSTRateD, @GSTDeptD, @PriceInput, @PriceWGST, @PriceWOGST, @DiscWGST, @DiscWOGST, @ItemTotalWGST,
    @IsZeroPriceTradeIn, @IsSerialNoFrTradeIn, @sIsGSTItem, @AcGstTaxCode, @IsGSTTaxExc)
GO
CREATE TABLE AcCSMPaymentDepositiCenterUpload (
    DocumentNo nvarchar(50) NOT NULL, ItemNo decimal(18,4), AcPaymentCode nvarchar(100), Amount decimal(18,4),
    CardNo nvarchar(100), ApprovalCode nvarchar(100), BankCharges decimal(18,4), BankName nvarchar(100),
    CardName nvarchar(100), PaymentType nvarchar(100), GLCode nvarchar(100), DepositNo nvarchar(100),
    DepositDate datetime, DepositTime datetime, CreateBy nvarchar(100), PRIMARY KEY (DocumentNo, ItemNo))
GO
CREATE PROCEDURE pfICenterSyncAcCSMPaymentDepositiCenterUploadInsert
    @DocumentNo nvarchar(100), @ItemNo decimal(18,4), @AcPaymentCode nvarchar(100), @Amount decimal(18,4),
    @CardNo nvarchar(100), @ApprovalCode nvarchar(100), @BankCharges decimal(18,4), @BankName nvarchar(100),
    @CardName nvarchar(100), @PaymentType nvarchar(100), @GLCode nvarchar(100), @DepositNo nvarchar(100),
    @DepositDate datetime, @DepositTime datetime, @CreateBy nvarchar(100) AS
Insert Into AcCSMPaymentDepositiCenterUpload Values (
    @DocumentNo, @ItemNo, @AcPaymentCode, @Amount, @CardNo, @ApprovalCode, @BankCharges, @BankName, @CardName,
    @PaymentType, @GLCode, @DepositNo, @DepositDate, @DepositTime, @CreateBy)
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
