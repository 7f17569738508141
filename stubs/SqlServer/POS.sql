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
INSERT INTO AcDefAcc (DebtorControl, CreditorControl, Currency, AllowPoint, Points, PointAmount, EditDate) VALUES ('3000-000', '4000-000', 'RM', 'N', 0, 0, GetDate())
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

GO

-- ==== Member Point Posting and ReSync Member Point (sql90020SyncMemberPoint, sql90060ReSyncMemberPoint) ====

GO

-- ==== Deposit Sales (sql90040SyncDepositSales) ====

GO

-- ==== POS User and Stock Image (sql90030SyncAcPersonal, sql90050SyncStockImage) ====

GO
