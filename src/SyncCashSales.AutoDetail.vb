' Posts pending cash sales by copying each sale's header, item lines and payment lines into upload
' tables as one transactional SQL script, then confirming the sale through a separate script. The
' method reads through SmartCommand objects and turns each insert into script text with
' GenerateScript. The upload batch runs through SmartSQLClient.Instance, and the confirm script
' runs through SmartCommand again. The caller's error list is shared by every step, and its count
' is the gate: a sale's batch and confirmation run only if no entry was added since that sale
' began. The pending-sales table is kept in the class member dtServerData rather than a local.
Imports System.Data.SqlClient
Imports RemObjects.DataAbstract
Imports RemObjects.DataAbstract.Linq
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports SmartAccLibrary

Partial Public Class SyncCashSales
    Inherits SmartSync

    ''' <summary>
    ''' Posts every pending cash sale, but only after every payment code has a GL mapping. Errors go
    ''' into eRscMaster, which is ByRef and is added to below, and pbarMaster counts sales. An
    ''' upload or confirm failure for one sale is recorded and the loop moves to the next sale. A
    ''' conversion error is not caught.
    ''' </summary>
    Private Sub DoAutoPostingInDetail(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        Dim SmartHQServerSQLCMD As SmartCommand
        Dim dtUnmappedPaymentCodes As DataTable
        ' The mapping check runs first and is scoped by company and client socket ID. Any row it
        ' returns blocks all posting. The suffix after each placeholder's '#' matches the kind of
        ' value set later in this method: #d and #t get DateTime values, #n mostly Decimal and #s
        ' strings.
        Dim sConditionGLPaymentCodeCheck As New SmartCommand("EXEC pfSyncSQLSalesAutoAcPaymentCodeCheck @AcCompanyID#s,@AcClientSocketSQLID#s")
        sConditionGLPaymentCodeCheck.SetParameter("AcCompanyID", GetCompanyID)
        sConditionGLPaymentCodeCheck.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        ' ExecuteDataTable reports failures by adding to eRscMaster instead of throwing, so the
        ' checks below read the list's count rather than catching an exception.
        dtUnmappedPaymentCodes = sConditionGLPaymentCodeCheck.ExecuteDataTable(eRscMaster)
        ' This empty branch also fires when the list already held entries on entry, since
        ' eRscMaster is ByRef and is not cleared. Any earlier error, including one from the
        ' caller, means nothing is posted at all.
        If eRscMaster.Count > 0 Then
        ElseIf dtUnmappedPaymentCodes.Rows.Count > 0 Then
            Dim sbError As New System.Text.StringBuilder
            sbError.AppendLine("The following payment code is not set in GL Payment Mapping:")
            For Each drRow As DataRow In dtUnmappedPaymentCodes.Rows
                sbError.AppendLine(drRow(0).ToString)
            Next
            sbError.AppendLine("")
            sbError.AppendLine("Please complete the setting in i-Center before continue posting.")
            eRscMaster.AddFmt(sbError.ToString)
        Else
            ' Only reached when the mapping check succeeded and returned no rows. The pending list
            ' uses the same company and socket filter as the check.
            SmartHQServerSQLCMD = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmToConfirmSelect @AcCompanyID#s, @AcClientSocketSQLID#s")
            SmartHQServerSQLCMD.SetParameter("AcCompanyID", GetCompanyID)
            SmartHQServerSQLCMD.SetParameter("AcClientSocketSQLID", AcClientSocketID)
            ' dtServerData is a class member, so after the call it still holds the last list of
            ' pending sales. Other code in the partial class can see it.
            dtServerData = SmartHQServerSQLCMD.ExecuteDataTable(eRscMaster)
            pbarMaster.Position = 0
            ' The maximum equals the number of pending sales, and the position is raised before
            ' each sale is processed. With three sales the bar shows 1, 2 and 3, and it reaches
            ' the maximum as the last sale starts.
            pbarMaster.Properties.Maximum = dtServerData.Rows.Count
            For Each drMaster As DataRow In dtServerData.Rows
                pbarMaster.Position += 1
                ' DoEvents lets the progress bar repaint and the form handle input during this
                ' long loop on the UI thread.
                Application.DoEvents()
                ' Snapshot of the error count before this sale. For example, if the list holds 2
                ' entries here and a later read fails, the count becomes 3, which is not 2, so
                ' both the upload and the confirmation for this sale are skipped while the loop
                ' goes on.
                Dim intErrStart As Integer = eRscMaster.Count
                ' Header rows are fetched by the DocumentNo of the pending row. The select may
                ' return zero, one or several header rows, and each one is added to this sale's
                ' batch.
                Dim cmdSaleHeaderSelect As New SmartCommand("Exec pfSyncSQLPostSalesAcCsmAsDetailAutoSelect @DocumentNo#s")
                cmdSaleHeaderSelect.SetParameter("DocumentNo", drMaster("DocumentNo").ToString)
                ' Two separate scripts are built per sale. The first holds every insert inside one
                ' transaction. The second holds the confirmation calls and runs only after the
                ' inserts are found in the upload table.
                Dim sbBatchUploadiCenter As New System.Text.StringBuilder
                Dim sbBatchConfirmUploadiCenter As New System.Text.StringBuilder
                Dim dtSaleHeaders As DataTable
                dtSaleHeaders = cmdSaleHeaderSelect.ExecuteDataTable(eRscMaster)
                ' The transaction preamble is written only when there is at least one header row.
                ' A sale whose header select returns nothing leaves the upload builder empty and
                ' gets no BEGIN TRAN or COMMIT.
                If dtSaleHeaders.Rows.Count > 0 Then
                    sbBatchUploadiCenter.AppendLine("SET NOCOUNT ON")
                    ' With XACT_ABORT ON, SQL Server rolls back the whole transaction on a
                    ' run-time error. So a failing item or payment insert also undoes the header
                    ' insert of the same batch, and no sale is left half uploaded.
                    sbBatchUploadiCenter.AppendLine("SET XACT_ABORT ON")
                    sbBatchUploadiCenter.AppendLine("BEGIN TRAN")
                End If

                ' Holds the DocumentNo of the last header row processed. The existence check
                ' before confirmation uses it, so with several header rows only the last one's
                ' upload is looked up.
                Dim sDocumentNo As String = String.Empty
                ' For each header row, the order in the script is header insert, then its item
                ' inserts, then its payment inserts. Its confirmation call goes to the second
                ' builder.
                For Each dr As DataRow In dtSaleHeaders.Rows
                    sDocumentNo = dr("DocumentNo").ToString
                    ' The SetParameter calls below fill these placeholders by name, without the
                    ' '@' and the type suffix. A column the header select does not return makes
                    ' dr(name) throw before any script is built for this sale.
                    Dim SQLClientInsertHead As New SmartCommand("Exec pfICenterSyncAcCSMiCenterUploadInsert @DocumentNo#s, @CardID#s, @DocumentDate#d, @SalesPerson#s, @Area#s, @ShipVia#s, @ShipAttention#s, @ShipAddress1#s, @ShipAddress2#s, @ShipAddress3#s, @ShipAddress4#s, @ShipTel1#s, @ShipTel2#s, @Amount#n, @Discount#n, @Tax#n, @Remark#s, @JobNo#s, @ControlAccount#s, @ControlDepartment#s, @DiscountAccount#s, @DiscountDepartment#s, @TaxAccount#s, @TaxDepartment#s, @TrxDate#d, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Counter#s, @Mirror_Front#s, @Mirror_Side1#s, @Mirror_Side2#s, @Mirror_Side3#s, @Mirror_Back#s, @Mirror_7Half#s, @Mirror_Other#s, @Install_Front_By#s, @Install_Side1_By#s, @Install_Side2_By#s, @Install_Side3_By#s, @Install_Back_By#s, @Install_7Half_By#s, @Install_Other_By#s, @Mechanic#s, @NewMileage#n, @LastMileage#n, @SalesOrder#s, @Package#s, @Card#n, @CardAccount#s, @BankCharges#n, @BankChargesAcc#s, @Cash#n, @Other#n, @OtherAccount#s, @DepositDate#d, @ReceiptNo#s, @Deposit#n, @CashDepartment#s, @CashRemark#s, @CardDepartment#s, @CardRemark#s, @OtherDepartment#s, @OtherRemark#s, @BankChargesDept#s, @BankChargesRemark#s, @ServiceID#s, @ServiceDesc#s, @TableNo#s, @POSCash#n, @Terminal#s, @Cashier#s, @TotalQty#n, @IsHold#s, @Tax1#n, @Tax1Account#s, @Tax1Department#s, @BankChargesType#s, @ReceiptType#s, @AllowPoint#s, @Point1#n, @Point2#n, @Point3#n, @PointMethod#s, @CollectionDate#d, @Points#n, @PointAmount#n, @Currency#s, @ExchangeRate#n, @IsPOS#s, @ExcludeDiscount#s, @Void#s, @CreditTermLogin#s, @ControlComm#n, @CardComm#n, @OtherComm#n, @Change#n, @OtherBalAcc#s, @OtherBalDept#s, @VatDate#d, @VatTrxDate#d, @IsEnableVat#s, @IsVatInclude#s, @VatType#s, @VatRate#n, @ApprovalCode#s, @CardType#s, @SupervisorLogin#s, @DocumentTime#t, @CardNo#s, @OtherBalance#n, @Point4#n, @VoidLogin#s, @DiscountLogin#s, @HandPhone#s, @VoucherAccount#s, @VoucherDepartment#s, @Voucher#n, @VoucherRemark#s, @CouponAccount#s, @CouponDepartment#s, @Coupon#n, @CouponRemark#s, @IsMemDay#s, @IsMemBonus#s, @sAllowGST#s, @fGSTAmt#n, @fGSTRate#n, @GSTAcc#s, @GSTDept#s, @DeleteLogin#s, @fLocalGSTAmt#n, @IsOnlineVOC#s, @IsRoundCents#s, @RoundAmt#n, @RoundDept#s, @RoundAcc#s, @RefundReceiptNo#s, @IsGstReg#s, @IsGstPrice#s, @CentsAdj#n, @LocalCentsAdj#n, @fGstAdj#n, @fLocalGstAdj#n, @IsIntegrate#s, @DepositNo#s, @IsCheque#s, @IsExportCSV#s, @fGSTAmtExc#n, @fLocalGSTAmtExc#n, @IsImpExp#s, @IsCapGoods#s, @Tax1fGSTAmt#n, @Tax1WGST#n, @Tax1WOGST#n, @IsTax1CompoundTax#s, @Tax1AcGstTaxCode#s")
                    With SQLClientInsertHead
                        .SetParameter("DocumentNo", dr("DocumentNo").ToString)
                        .SetParameter("CardID", dr("CardID").ToString)
                        ' Convert.ToDateTime throws InvalidCastException on DBNull. Every date
                        ' column used here (DocumentDate, TrxDate, CreateDate, EditDate,
                        ' DepositDate, CollectionDate, VatDate, VatTrxDate, DocumentTime) must
                        ' therefore be non-null in the header select.
                        .SetParameter("DocumentDate", Convert.ToDateTime(dr("DocumentDate")))
                        .SetParameter("SalesPerson", dr("SalesPerson").ToString)
                        .SetParameter("Area", dr("Area").ToString)
                        .SetParameter("ShipVia", dr("ShipVia").ToString)
                        .SetParameter("ShipAttention", dr("ShipAttention").ToString)
                        .SetParameter("ShipAddress1", dr("ShipAddress1").ToString)
                        .SetParameter("ShipAddress2", dr("ShipAddress2").ToString)
                        .SetParameter("ShipAddress3", dr("ShipAddress3").ToString)
                        .SetParameter("ShipAddress4", dr("ShipAddress4").ToString)
                        .SetParameter("ShipTel1", dr("ShipTel1").ToString)
                        .SetParameter("ShipTel2", dr("ShipTel2").ToString)
                        ' Convert.ToDecimal also throws on DBNull, so every amount passed through
                        ' it must be non-null. Text columns go through ToString, which turns
                        ' DBNull into an empty string and never throws.
                        .SetParameter("Amount", Convert.ToDecimal(dr("Amount")))
                        .SetParameter("Discount", Convert.ToDecimal(dr("Discount")))
                        .SetParameter("Tax", Convert.ToDecimal(dr("Tax")))
                        .SetParameter("Remark", dr("Remark").ToString)
                        .SetParameter("JobNo", dr("JobNo").ToString)
                        .SetParameter("ControlAccount", dr("ControlAccount").ToString)
                        .SetParameter("ControlDepartment", dr("ControlDepartment").ToString)
                        .SetParameter("DiscountAccount", dr("DiscountAccount").ToString)
                        .SetParameter("DiscountDepartment", dr("DiscountDepartment").ToString)
                        .SetParameter("TaxAccount", dr("TaxAccount").ToString)
                        .SetParameter("TaxDepartment", dr("TaxDepartment").ToString)
                        .SetParameter("TrxDate", Convert.ToDateTime(dr("TrxDate")))
                        .SetParameter("CreateBy", dr("CreateBy").ToString)
                        .SetParameter("CreateDate", Convert.ToDateTime(dr("CreateDate")))
                        .SetParameter("EditBy", dr("EditBy").ToString)
                        .SetParameter("EditDate", Convert.ToDateTime(dr("EditDate")))
                        .SetParameter("Counter", dr("Counter").ToString)
                        .SetParameter("Mirror_Front", dr("Mirror_Front").ToString)
                        .SetParameter("Mirror_Side1", dr("Mirror_Side1").ToString)
                        .SetParameter("Mirror_Side2", dr("Mirror_Side2").ToString)
                        .SetParameter("Mirror_Side3", dr("Mirror_Side3").ToString)
                        .SetParameter("Mirror_Back", dr("Mirror_Back").ToString)
                        .SetParameter("Mirror_7Half", dr("Mirror_7Half").ToString)
                        .SetParameter("Mirror_Other", dr("Mirror_Other").ToString)
                        .SetParameter("Install_Front_By", dr("Install_Front_By").ToString)
                        .SetParameter("Install_Side1_By", dr("Install_Side1_By").ToString)
                        .SetParameter("Install_Side2_By", dr("Install_Side2_By").ToString)
                        .SetParameter("Install_Side3_By", dr("Install_Side3_By").ToString)
                        .SetParameter("Install_Back_By", dr("Install_Back_By").ToString)
                        .SetParameter("Install_7Half_By", dr("Install_7Half_By").ToString)
                        .SetParameter("Install_Other_By", dr("Install_Other_By").ToString)
                        .SetParameter("Mechanic", dr("Mechanic").ToString)
                        ' Mileage values are turned into Int32 rather than Decimal. A value
                        ' outside the Int32 range, or a null, throws here and ends the whole
                        ' method.
                        .SetParameter("NewMileage", Convert.ToInt32(dr("NewMileage")))
                        .SetParameter("LastMileage", Convert.ToInt32(dr("LastMileage")))
                        .SetParameter("SalesOrder", dr("SalesOrder").ToString)
                        .SetParameter("Package", dr("Package").ToString)
                        .SetParameter("Card", Convert.ToDecimal(dr("Card")))
                        .SetParameter("CardAccount", dr("CardAccount").ToString)
                        .SetParameter("BankCharges", Convert.ToDecimal(dr("BankCharges")))
                        .SetParameter("BankChargesAcc", dr("BankChargesAcc").ToString)
                        .SetParameter("Cash", Convert.ToDecimal(dr("Cash")))
                        .SetParameter("Other", Convert.ToDecimal(dr("Other")))
                        .SetParameter("OtherAccount", dr("OtherAccount").ToString)
                        .SetParameter("DepositDate", Convert.ToDateTime(dr("DepositDate")))
                        .SetParameter("ReceiptNo", dr("ReceiptNo").ToString)
                        .SetParameter("Deposit", Convert.ToDecimal(dr("Deposit")))
                        .SetParameter("CashDepartment", dr("CashDepartment").ToString)
                        .SetParameter("CashRemark", dr("CashRemark").ToString)
                        .SetParameter("CardDepartment", dr("CardDepartment").ToString)
                        .SetParameter("CardRemark", dr("CardRemark").ToString)
                        .SetParameter("OtherDepartment", dr("OtherDepartment").ToString)
                        .SetParameter("OtherRemark", dr("OtherRemark").ToString)
                        .SetParameter("BankChargesDept", dr("BankChargesDept").ToString)
                        .SetParameter("BankChargesRemark", dr("BankChargesRemark").ToString)
                        .SetParameter("ServiceID", dr("ServiceID").ToString)
                        .SetParameter("ServiceDesc", dr("ServiceDesc").ToString)
                        .SetParameter("TableNo", dr("TableNo").ToString)
                        .SetParameter("POSCash", Convert.ToDecimal(dr("POSCash")))
                        .SetParameter("Terminal", dr("Terminal").ToString)
                        .SetParameter("Cashier", dr("Cashier").ToString)
                        .SetParameter("TotalQty", Convert.ToDecimal(dr("TotalQty")))
                        .SetParameter("IsHold", dr("IsHold").ToString)
                        .SetParameter("Tax1", Convert.ToDecimal(dr("Tax1")))
                        .SetParameter("Tax1Account", dr("Tax1Account").ToString)
                        .SetParameter("Tax1Department", dr("Tax1Department").ToString)
                        .SetParameter("BankChargesType", dr("BankChargesType").ToString)
                        .SetParameter("ReceiptType", dr("ReceiptType").ToString)
                        .SetParameter("AllowPoint", dr("AllowPoint").ToString)
                        .SetParameter("Point1", Convert.ToDecimal(dr("Point1")))
                        .SetParameter("Point2", Convert.ToDecimal(dr("Point2")))
                        .SetParameter("Point3", Convert.ToDecimal(dr("Point3")))
                        .SetParameter("PointMethod", dr("PointMethod").ToString)
                        .SetParameter("CollectionDate", Convert.ToDateTime(dr("CollectionDate")))
                        .SetParameter("Points", Convert.ToDecimal(dr("Points")))
                        .SetParameter("PointAmount", Convert.ToDecimal(dr("PointAmount")))
                        .SetParameter("Currency", dr("Currency").ToString)
                        .SetParameter("ExchangeRate", Convert.ToDecimal(dr("ExchangeRate")))
                        .SetParameter("IsPOS", dr("IsPOS").ToString)
                        .SetParameter("ExcludeDiscount", dr("ExcludeDiscount").ToString)
                        .SetParameter("Void", dr("Void").ToString)
                        .SetParameter("CreditTermLogin", dr("CreditTermLogin").ToString)
                        ' ControlComm, CardComm and OtherComm are passed as text through ToString,
                        ' like VatRate further down. A null in these columns becomes an empty
                        ' string instead of throwing as the Decimal conversions would.
                        .SetParameter("ControlComm", dr("ControlComm").ToString)
                        .SetParameter("CardComm", dr("CardComm").ToString)
                        .SetParameter("OtherComm", dr("OtherComm").ToString)
                        .SetParameter("Change", Convert.ToDecimal(dr("Change")))
                        .SetParameter("OtherBalAcc", dr("OtherBalAcc").ToString)
                        .SetParameter("OtherBalDept", dr("OtherBalDept").ToString)
                        .SetParameter("VatDate", Convert.ToDateTime(dr("VatDate")))
                        .SetParameter("VatTrxDate", Convert.ToDateTime(dr("VatTrxDate")))
                        .SetParameter("IsEnableVat", dr("IsEnableVat").ToString)
                        .SetParameter("IsVatInclude", dr("IsVatInclude").ToString)
                        .SetParameter("VatType", dr("VatType").ToString)
                        .SetParameter("VatRate", dr("VatRate").ToString)
                        .SetParameter("ApprovalCode", dr("ApprovalCode").ToString)
                        .SetParameter("CardType", dr("CardType").ToString)
                        .SetParameter("SupervisorLogin", dr("SupervisorLogin").ToString)
                        .SetParameter("DocumentTime", Convert.ToDateTime(dr("DocumentTime")))
                        .SetParameter("CardNo", dr("CardNo").ToString)
                        .SetParameter("OtherBalance", Convert.ToDecimal(dr("OtherBalance")))
                        .SetParameter("Point4", Convert.ToDecimal(dr("Point4")))
                        .SetParameter("VoidLogin", dr("VoidLogin").ToString)
                        .SetParameter("DiscountLogin", dr("DiscountLogin").ToString)
                        .SetParameter("HandPhone", dr("HandPhone").ToString)
                        .SetParameter("VoucherAccount", dr("VoucherAccount").ToString)
                        .SetParameter("VoucherDepartment", dr("VoucherDepartment").ToString)
                        .SetParameter("Voucher", Convert.ToDecimal(dr("Voucher")))
                        .SetParameter("VoucherRemark", dr("VoucherRemark").ToString)
                        .SetParameter("CouponAccount", dr("CouponAccount").ToString)
                        .SetParameter("CouponDepartment", dr("CouponDepartment").ToString)
                        .SetParameter("Coupon", Convert.ToDecimal(dr("Coupon")))
                        .SetParameter("CouponRemark", dr("CouponRemark").ToString)
                        .SetParameter("IsMemDay", dr("IsMemDay").ToString)
                        .SetParameter("IsMemBonus", dr("IsMemBonus").ToString)
                        .SetParameter("sAllowGST", dr("sAllowGST").ToString)
                        .SetParameter("fGSTAmt", Convert.ToDecimal(dr("fGSTAmt")))
                        .SetParameter("fGSTRate", Convert.ToDecimal(dr("fGSTRate")))
                        .SetParameter("GSTAcc", dr("GSTAcc").ToString)
                        .SetParameter("GSTDept", dr("GSTDept").ToString)
                        .SetParameter("DeleteLogin", dr("DeleteLogin").ToString)
                        .SetParameter("fLocalGSTAmt", Convert.ToDecimal(dr("fLocalGSTAmt")))
                        .SetParameter("IsOnlineVOC", dr("IsOnlineVOC").ToString)
                        .SetParameter("IsRoundCents", dr("IsRoundCents").ToString)
                        .SetParameter("RoundAmt", Convert.ToDecimal(dr("RoundAmt")))
                        .SetParameter("RoundDept", dr("RoundDept").ToString)
                        .SetParameter("RoundAcc", dr("RoundAcc").ToString)
                        .SetParameter("RefundReceiptNo", dr("RefundReceiptNo").ToString)
                        .SetParameter("IsGstReg", dr("IsGstReg").ToString)
                        .SetParameter("IsGstPrice", dr("IsGstPrice").ToString)
                        .SetParameter("CentsAdj", Convert.ToDecimal(dr("CentsAdj")))
                        .SetParameter("LocalCentsAdj", Convert.ToDecimal(dr("LocalCentsAdj")))
                        .SetParameter("fGstAdj", Convert.ToDecimal(dr("fGstAdj")))
                        .SetParameter("fLocalGstAdj", Convert.ToDecimal(dr("fLocalGstAdj")))
                        .SetParameter("IsIntegrate", dr("IsIntegrate").ToString)
                        .SetParameter("DepositNo", dr("DepositNo").ToString)
                        .SetParameter("IsCheque", dr("IsCheque").ToString)
                        .SetParameter("IsExportCSV", dr("IsExportCSV").ToString)
                        .SetParameter("fGSTAmtExc", Convert.ToDecimal(dr("fGSTAmtExc")))
                        .SetParameter("fLocalGSTAmtExc", Convert.ToDecimal(dr("fLocalGSTAmtExc")))
                        .SetParameter("IsImpExp", dr("IsImpExp").ToString)
                        .SetParameter("IsCapGoods", dr("IsCapGoods").ToString)
                        .SetParameter("Tax1fGSTAmt", Convert.ToDecimal(dr("Tax1fGSTAmt")))
                        .SetParameter("Tax1WGST", Convert.ToDecimal(dr("Tax1WGST")))
                        .SetParameter("Tax1WOGST", Convert.ToDecimal(dr("Tax1WOGST")))
                        .SetParameter("IsTax1CompoundTax", dr("IsTax1CompoundTax").ToString)
                        .SetParameter("Tax1AcGstTaxCode", dr("Tax1AcGstTaxCode").ToString)


                        ' GenerateScript produces the text for this command with its parameters,
                        ' and that text is appended as one line of the batch. Nothing is executed
                        ' at this point; the database sees the statements only when the whole
                        ' batch runs.
                        sbBatchUploadiCenter.AppendLine(.GenerateScript(.SQL))
                    End With

                    ' Item lines are fetched separately for each header row, keyed by that
                    ' header's DocumentNo. A header with no item lines adds no detail inserts.
                    Dim sDetailCmd As New SmartCommand("Exec pfSyncSQLPostSalesAcCsdAsDetailSelect @DocumentNo#s")
                    sDetailCmd.SetParameter("DocumentNo", dr("DocumentNo").ToString)
                    Dim dtDetail As DataTable
                    dtDetail = sDetailCmd.ExecuteDataTable(eRscMaster)

                    For Each drDetail As DataRow In dtDetail.Rows
                        Dim SQLClientInsertDetail As New SmartCommand("Exec pfICenterSyncAcCSDiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @StockID#s, @Qty#n, @Cost#n, @Price#n, @Discount#n, @Notes#s, @Account#s, @Department#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Discount1#n, @Discount2#n, @CalTax#n, @Mechanic1#s, @Commission1#n, @Mechanic2#s, @Commission2#n, @UOM#s, @BaseUom#s, @Operator#s, @Conversion_Rate#n, @UomQty#n, @MatchType#s, @MatchDocument#s, @Item#n, @JobNo#s, @FOC#s, @StkPoint1#n, @StkPoint2#n, @StkPoint3#n, @StkPointMethod#s, @IsWeight#s, @MixID#s, @BatchNo#s, @ExpiryDate#d, @IsPwp#s, @IsFreeOne#s, @MinPriceLogin#s, @PriceCommissionRate#n, @TradeIn#s, @RefNo#s, @Brand#s, @ItemCardComm#n, @OriginalCost#n, @ISBN#s, @StkCurrency#s, @StkRate#n, @ForeignPrice#n, @GWeight#n, @ItemAmount#n, @ItemTotal#n, @NegativeQtyLogin#s, @RHeight#n, @RWidth#n, @RPrice#n, @RSquare#s, @StkPoint4#n, @StkPoints#n, @StkPointAmt#n, @IsWeightItem#s, @IsVoid#s, @Package#s, @PackageItemNo#n, @DiscountLogin#s, @recno#s, @FirstCost#n, @RowNo#n, @MinimumPrice#n, @PromoType#s, @SmCode#s, @IsMemDisc#s, @BonusRate#n, @fGSTAmt#n, @sIsGSTCom#s, @ChgPriceLogin#s, @MaxDiscPercD#n, @SuperDiscount#n, @SuperDiscountPerc#n, @fLocalGSTAmt#n, @MaxDiscD#n, @GSTAccD#s, @GSTRateD#n, @GSTDeptD#s, @PriceInput#n, @PriceWGST#n, @PriceWOGST#n, @DiscWGST#n, @DiscWOGST#n, @ItemTotalWGST#n, @IsZeroPriceTradeIn#s, @IsSerialNoFrTradeIn#s, @sIsGSTItem#s, @AcGstTaxCode#s, @IsGSTTaxExc#s")
                        With SQLClientInsertDetail

                            ' The item insert takes DocumentNo from the header row, not from the
                            ' item row, so every line is written under its header's number.
                            .SetParameter("DocumentNo", dr("DocumentNo").ToString)
                            ' ItemNo and the other numeric item fields go through
                            ' Convert.ToDecimal. A null in any of them throws and ends the method,
                            ' as in the header.
                            .SetParameter("ItemNo", Convert.ToDecimal(drDetail("ItemNo")))
                            .SetParameter("StockID", drDetail("StockID").ToString)
                            .SetParameter("Qty", Convert.ToDecimal(drDetail("Qty")))
                            .SetParameter("Cost", Convert.ToDecimal(drDetail("Cost")))
                            .SetParameter("Price", Convert.ToDecimal(drDetail("Price")))
                            .SetParameter("Discount", Convert.ToDecimal(drDetail("Discount")))
                            .SetParameter("Notes", drDetail("Notes").ToString)
                            .SetParameter("Account", drDetail("Account").ToString)
                            .SetParameter("Department", drDetail("Department").ToString)
                            .SetParameter("CreateBy", drDetail("CreateBy").ToString)
                            .SetParameter("CreateDate", Convert.ToDateTime(drDetail("CreateDate")))
                            .SetParameter("EditBy", drDetail("EditBy").ToString)
                            .SetParameter("EditDate", Convert.ToDateTime(drDetail("EditDate")))
                            .SetParameter("Discount1", Convert.ToDecimal(drDetail("Discount1")))
                            .SetParameter("Discount2", Convert.ToDecimal(drDetail("Discount2")))
                            .SetParameter("CalTax", Convert.ToDecimal(drDetail("CalTax")))
                            .SetParameter("Mechanic1", drDetail("Mechanic1").ToString)
                            .SetParameter("Commission1", Convert.ToDecimal(drDetail("Commission1")))
                            .SetParameter("Mechanic2", drDetail("Mechanic2").ToString)
                            .SetParameter("Commission2", Convert.ToDecimal(drDetail("Commission2")))
                            .SetParameter("UOM", drDetail("UOM").ToString)
                            .SetParameter("BaseUom", drDetail("BaseUom").ToString)
                            .SetParameter("Operator", drDetail("Operator").ToString)
                            .SetParameter("Conversion_Rate", Convert.ToDecimal(drDetail("Conversion_Rate")))
                            .SetParameter("UomQty", Convert.ToDecimal(drDetail("UomQty")))
                            .SetParameter("MatchType", drDetail("MatchType").ToString)
                            .SetParameter("MatchDocument", drDetail("MatchDocument").ToString)
                            .SetParameter("Item", Convert.ToDecimal(drDetail("Item")))
                            .SetParameter("JobNo", drDetail("JobNo").ToString)
                            .SetParameter("FOC", drDetail("FOC").ToString)
                            .SetParameter("StkPoint1", Convert.ToDecimal(drDetail("StkPoint1")))
                            .SetParameter("StkPoint2", Convert.ToDecimal(drDetail("StkPoint2")))
                            .SetParameter("StkPoint3", Convert.ToDecimal(drDetail("StkPoint3")))
                            .SetParameter("StkPointMethod", drDetail("StkPointMethod").ToString)
                            .SetParameter("IsWeight", drDetail("IsWeight").ToString)
                            .SetParameter("MixID", drDetail("MixID").ToString)
                            .SetParameter("BatchNo", drDetail("BatchNo").ToString)
                            ' ExpiryDate must be non-null for every item line, because
                            ' Convert.ToDateTime rejects DBNull.
                            .SetParameter("ExpiryDate", Convert.ToDateTime(drDetail("ExpiryDate")))
                            .SetParameter("IsPwp", drDetail("IsPwp").ToString)
                            .SetParameter("IsFreeOne", drDetail("IsFreeOne").ToString)
                            .SetParameter("MinPriceLogin", drDetail("MinPriceLogin").ToString)
                            .SetParameter("PriceCommissionRate", Convert.ToDecimal(drDetail("PriceCommissionRate")))
                            .SetParameter("TradeIn", drDetail("TradeIn").ToString)
                            .SetParameter("RefNo", drDetail("RefNo").ToString)
                            .SetParameter("Brand", drDetail("Brand").ToString)
                            .SetParameter("ItemCardComm", Convert.ToDecimal(drDetail("ItemCardComm")))
                            .SetParameter("OriginalCost", Convert.ToDecimal(drDetail("OriginalCost")))
                            .SetParameter("ISBN", drDetail("ISBN").ToString)
                            .SetParameter("StkCurrency", drDetail("StkCurrency").ToString)
                            .SetParameter("StkRate", Convert.ToDecimal(drDetail("StkRate")))
                            .SetParameter("ForeignPrice", Convert.ToDecimal(drDetail("ForeignPrice")))
                            .SetParameter("GWeight", Convert.ToDecimal(drDetail("GWeight")))
                            .SetParameter("ItemAmount", Convert.ToDecimal(drDetail("ItemAmount")))
                            .SetParameter("ItemTotal", Convert.ToDecimal(drDetail("ItemTotal")))
                            .SetParameter("NegativeQtyLogin", drDetail("NegativeQtyLogin").ToString)
                            .SetParameter("RHeight", Convert.ToDecimal(drDetail("RHeight")))
                            .SetParameter("RWidth", Convert.ToDecimal(drDetail("RWidth")))
                            .SetParameter("RPrice", Convert.ToDecimal(drDetail("RPrice")))
                            .SetParameter("RSquare", drDetail("RSquare").ToString)
                            .SetParameter("StkPoint4", Convert.ToDecimal(drDetail("StkPoint4")))
                            .SetParameter("StkPoints", Convert.ToDecimal(drDetail("StkPoints")))
                            .SetParameter("StkPointAmt", Convert.ToDecimal(drDetail("StkPointAmt")))
                            .SetParameter("IsWeightItem", drDetail("IsWeightItem").ToString)
                            .SetParameter("IsVoid", drDetail("IsVoid").ToString)
                            .SetParameter("Package", drDetail("Package").ToString)
                            .SetParameter("PackageItemNo", Convert.ToDecimal(drDetail("PackageItemNo")))
                            .SetParameter("DiscountLogin", drDetail("DiscountLogin").ToString)
                            ' An empty RecNo, which includes DBNull because its ToString is empty,
                            ' falls back to the line's ItemNo. For example, ItemNo 3 with no RecNo
                            ' is sent as RecNo "3".
                            If drDetail("RecNo").ToString = String.Empty Then
                                .SetParameter("RecNo", drDetail("ItemNo").ToString)
                            Else
                                .SetParameter("RecNo", drDetail("RecNo").ToString)
                            End If
                            .SetParameter("FirstCost", Convert.ToDecimal(drDetail("FirstCost")))
                            .SetParameter("RowNo", Convert.ToDecimal(drDetail("RowNo")))
                            .SetParameter("MinimumPrice", Convert.ToDecimal(drDetail("MinimumPrice")))
                            .SetParameter("PromoType", drDetail("PromoType").ToString)
                            .SetParameter("SmCode", drDetail("SmCode").ToString)
                            .SetParameter("IsMemDisc", drDetail("IsMemDisc").ToString)
                            .SetParameter("BonusRate", Convert.ToDecimal(drDetail("BonusRate")))
                            .SetParameter("fGSTAmt", Convert.ToDecimal(drDetail("fGSTAmt")))
                            .SetParameter("sIsGSTCom", drDetail("sIsGSTCom").ToString)
                            .SetParameter("ChgPriceLogin", drDetail("ChgPriceLogin").ToString)
                            .SetParameter("MaxDiscPercD", Convert.ToDecimal(drDetail("MaxDiscPercD")))
                            .SetParameter("SuperDiscount", Convert.ToDecimal(drDetail("SuperDiscount")))
                            .SetParameter("SuperDiscountPerc", Convert.ToDecimal(drDetail("SuperDiscountPerc")))
                            .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drDetail("fLocalGSTAmt")))
                            .SetParameter("MaxDiscD", Convert.ToDecimal(drDetail("MaxDiscD")))
                            .SetParameter("GSTAccD", drDetail("GSTAccD").ToString)
                            .SetParameter("GSTRateD", Convert.ToDecimal(drDetail("GSTRateD")))
                            .SetParameter("GSTDeptD", drDetail("GSTDeptD").ToString)
                            .SetParameter("PriceInput", Convert.ToDecimal(drDetail("PriceInput")))
                            .SetParameter("PriceWGST", Convert.ToDecimal(drDetail("PriceWGST")))
                            .SetParameter("PriceWOGST", Convert.ToDecimal(drDetail("PriceWOGST")))
                            .SetParameter("DiscWGST", Convert.ToDecimal(drDetail("DiscWGST")))
                            .SetParameter("DiscWOGST", Convert.ToDecimal(drDetail("DiscWOGST")))
                            .SetParameter("ItemTotalWGST", Convert.ToDecimal(drDetail("ItemTotalWGST")))
                            .SetParameter("IsZeroPriceTradeIn", drDetail("IsZeroPriceTradeIn").ToString)
                            .SetParameter("IsSerialNoFrTradeIn", drDetail("IsSerialNoFrTradeIn").ToString)
                            .SetParameter("sIsGSTItem", drDetail("sIsGSTItem").ToString)
                            .SetParameter("AcGstTaxCode", drDetail("AcGstTaxCode").ToString)
                            .SetParameter("IsGSTTaxExc", drDetail("IsGSTTaxExc").ToString)

                            ' Appended after the header insert, so inside the transaction each
                            ' item line follows the header it belongs to.
                            sbBatchUploadiCenter.AppendLine(.GenerateScript(.SQL))
                        End With
                    Next

                    'for payment
                    Dim sDetailPaymentCmd As New SmartCommand("Exec pfSyncSQLPostSalesAcCsmPaymentAsDetailSelect @DocumentNo#s")
                    ' Payment lines are fetched per header row, like the item lines, and the
                    ' select adds its errors to the same list.
                    sDetailPaymentCmd.SetParameter("DocumentNo", dr("DocumentNo").ToString)
                    Dim dtDetailPayment As DataTable
                    dtDetailPayment = sDetailPaymentCmd.ExecuteDataTable(eRscMaster)

                    For Each drDetailPayment As DataRow In dtDetailPayment.Rows
                        Dim SQLClientInsertPayment As New SmartCommand("Exec pfICenterSyncAcCSMPaymentiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @AcPaymentCode#s, @Amount#n, @CardNo#s, @ApprovalCode#s, @BankCharges#n, @BankName#s, @CardName#s, @PaymentType#s, @GLCode#s")
                        With SQLClientInsertPayment

                            ' Unlike the item inserts, the payment insert takes DocumentNo from
                            ' the payment row itself.
                            .SetParameter("DocumentNo", drDetailPayment("DocumentNo").ToString)
                            ' ItemNo is passed as its text form here, while the item inserts pass
                            ' a Decimal for the same name.
                            .SetParameter("ItemNo", drDetailPayment("ItemNo").ToString)
                            .SetParameter("AcPaymentCode", drDetailPayment("AcPaymentCode").ToString)
                            ' The amount is turned into text and then parsed with the current
                            ' culture. DBNull becomes an empty string, and Convert.ToDecimal of an
                            ' empty string throws FormatException, which is not caught.
                            .SetParameter("Amount", Convert.ToDecimal(drDetailPayment("Amount").ToString))
                            .SetParameter("CardNo", drDetailPayment("CardNo").ToString)
                            .SetParameter("ApprovalCode", drDetailPayment("ApprovalCode").ToString)
                            .SetParameter("BankCharges", Convert.ToDecimal(drDetailPayment("BankCharges").ToString))
                            .SetParameter("BankName", drDetailPayment("BankName").ToString)
                            .SetParameter("CardName", drDetailPayment("CardName").ToString)
                            .SetParameter("PaymentType", drDetailPayment("PaymentType").ToString)
                            .SetParameter("GLCode", drDetailPayment("GLCode").ToString)

                            ' Payment inserts are added last for each header, after all its item
                            ' inserts.
                            sbBatchUploadiCenter.AppendLine(.GenerateScript(.SQL))
                        End With
                    Next

                    ' The confirmation stores the document number as RefNo too, stamps both create
                    ' and edit with a fixed user name and the current local time, and sets Stamp
                    ' to 0.
                    Dim cmdConfirm As New SmartCommand("Exec pfSyncSQLPostSalesAcCsmConfirm @DocumentNo#s, @RefNo#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n")
                    With cmdConfirm
                        .SetParameter("DocumentNo", dr("DocumentNo").ToString)
                        .SetParameter("RefNo", dr("DocumentNo").ToString)
                        .SetParameter("CreateBy", "i-Center")
                        .SetParameter("CreateDate", Now)
                        .SetParameter("EditBy", "i-Center")
                        .SetParameter("EditDate", Now)
                        .SetParameter("Stamp", 0)

                        ' Confirmation calls go into the second builder, so they stay outside the
                        ' upload transaction and are never part of the rolled-back work.
                        sbBatchConfirmUploadiCenter.AppendLine(.GenerateScript(.SQL))
                    End With
                Next

                ' COMMIT is added only when BEGIN TRAN was, so the two always come as a pair.
                If dtSaleHeaders.Rows.Count > 0 Then
                    sbBatchUploadiCenter.AppendLine("COMMIT")
                End If

                ' This Try covers only the running of the upload batch. The reads and conversions
                ' above it are not covered, so their exceptions leave the method.
                Try
                    Dim oComm As New SqlCommand
                    ' The batch is sent as plain text, not as a stored procedure call, because it
                    ' is a series of generated statements.
                    oComm.CommandType = CommandType.Text
                    Using oComm
                        oComm.CommandText = sbBatchUploadiCenter.ToString
                        ' CommandTimeout is in seconds, so 60000 allows about 16.7 hours before
                        ' the client gives up on the batch.
                        oComm.CommandTimeout = 60000
                        ' The batch runs only when this sale's reads recorded no error. Errors
                        ' from ExecuteNonQuery are added to the caller's list.
                        If eRscMaster.Count = intErrStart Then
                            ' oComm is given no connection here; running it is left to
                            ' SmartSQLClient.Instance. The result is a separate error list, which
                            ' is empty when the batch went through.
                            Dim eRscUpload As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(oComm)
                            ' All upload errors are folded into one entry through their Text. That
                            ' raises the caller's count by one, which is enough to skip the
                            ' confirmation below.
                            If eRscUpload.Count > 0 Then eRscMaster.Add(eRscUpload.Text)
                        End If
                    End Using
                Catch ex As Exception
                    ' ex.ToString includes the exception type and stack trace, so the entry can be
                    ' long. Adding it makes the count differ from intErrStart, which also stops
                    ' the confirmation of this sale.
                    eRscMaster.Add("Unable to insert record to SmartSQL." & vbNewLine & ex.ToString)
                End Try

                Try
                    ' Any error recorded for this sale, including one added by the Catch above,
                    ' skips confirmation for this sale.
                    If eRscMaster.Count = intErrStart Then
                        ' Confirmation depends on the upload having landed. A row for the document
                        ' in AcCSMiCenterUpload is taken as proof, so a batch that rolled back or
                        ' never ran does not lead to a confirmation.
                        Dim cDoc As New SmartSQLClientCommand("Select 1 As rCount From AcCSMiCenterUpload Where DocumentNo=@DocumentNo#s")
                        cDoc.SetParameter("DocumentNo", sDocumentNo)
                        ' The lookup adds its own errors to the same list. If it fails, the
                        ' confirmation is not run, because the table it returns has no rows.
                        Dim dtCDOC As DataTable = cDoc.ExecuteDataTable(eRscMaster)
                        If dtCDOC.Rows.Count > 0 Then
                            ' The whole confirmation script runs as one SmartCommand with no BEGIN
                            ' TRAN. Each confirmation call in it stands on its own, and failures
                            ' are added to the caller's list.
                            Dim cmdConfirmBatch As New SmartCommand(sbBatchConfirmUploadiCenter.ToString)
                            cmdConfirmBatch.ExecuteNonQueryCommand(eRscMaster)
                        End If
                    End If
                Catch ex As Exception
                    ' A confirmation exception is recorded like the upload one. The loop then goes
                    ' on to the next pending sale, with the next intErrStart taken from the list's
                    ' new count.
                    eRscMaster.Add("Unable to insert record to AcCsmConfirm." & vbNewLine & ex.ToString)
                End Try

            Next
        End If
    End Sub

End Class
