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

GO

-- ==== Deposit Sales (sql90040SyncDepositSales) ====

GO

-- ==== POS User and Stock Image (sql90030SyncAcPersonal, sql90050SyncStockImage) ====

GO
