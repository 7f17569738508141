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
-- The point jobs (SyncMemberPoint, ReSyncMemberPoint) need these two with the columns below; to be merged with the
-- Member panel's definitions. A POS has one AcDefAcc row: the counter and job number point documents are filed under.
CREATE TABLE AcCard (Code nvarchar(20) NOT NULL PRIMARY KEY, Type nvarchar(1), IsMember nvarchar(1), PointBal1 decimal(18,4), PointBal2 decimal(18,4))
GO
CREATE TABLE AcDefAcc (DefaultCounter nvarchar(20), JobNo nvarchar(20))
INSERT INTO AcDefAcc (DefaultCounter, JobNo) VALUES ('HQ', '')
GO

GO

-- ==== Sales Summary Posting (sql90010SyncConfirmSales: SyncCashSales) ====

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

GO

-- ==== POS User and Stock Image (sql90030SyncAcPersonal, sql90050SyncStockImage) ====

GO
