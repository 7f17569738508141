' Posts confirmed cash-sales batches in detail form. A payment-code check runs first, and any
' unmapped code stops the run before anything is read for posting. For each master row from the
' confirm-sales select, the documents for its transaction date and location are read. Each
' document's header, lines and payments are rendered as Exec calls into one script wrapped in a
' transaction, and a matching confirm call per document goes into a second script. The upload
' script is sent through SmartSQLClient, and the last document of the batch is then looked up in
' AcCSMiCenterUpload; only if it is found do the confirm calls run and the master row get IsSync
' set to Y. All errors collect in the shared eRscMaster list, and each batch compares its Count
' with the value taken at its start, so a failure skips the remaining steps of that batch only.
Partial Public Class SyncCashSales
    Inherits SmartSync

    ''' <summary>
    ''' Failures are reported through eRscMaster rather than a return value, and the caller reads
    ''' its Count and text. pbarMaster only counts master rows. The Convert calls in the row loops
    ''' sit outside any Try, so a value Convert cannot handle, such as DBNull in a date or amount
    ''' column, raises an exception out of the method and stops the remaining batches.
    ''' </summary>
    Private Sub DoManualPostingInDetail(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        ' Runs once for the company and client socket, before any batch is read, so a mapping gap
        ' stops the whole run instead of failing part way through the batches.
        Dim stpPaymentCodeCheck As New SmartCommand("EXEC pfSyncSQLSalesManualAcPaymentCodeCheck @AcCompanyID#s,@AcClientSocketSQLID#s")
        stpPaymentCodeCheck.SetParameter("AcCompanyID", GetCompanyID)
        stpPaymentCodeCheck.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        Dim dtCheck As DataTable = stpPaymentCodeCheck.ExecuteDataTable(eRscMaster)

        ' Tests the whole list, not a change in it. Errors already in eRscMaster when the method
        ' is called end it here, as do errors from the check itself, and dtCheck is then not read.
        If eRscMaster.Count > 0 Then Exit Sub

        ' Each returned row is an unmapped code, and only its first column is printed, one code
        ' per line. For example, rows CASH1 and VISA2 give the heading, CASH1, VISA2, a blank line
        ' and the closing instruction.
        If dtCheck.Rows.Count > 0 Then
            Dim sbCheck As New System.Text.StringBuilder

            sbCheck.AppendLine("The following payment code is not set in GL Payment Mapping:")
            For Each drowSQL As DataRow In dtCheck.Rows
                sbCheck.AppendLine(drowSQL(0).ToString)
            Next
            sbCheck.AppendLine("")
            sbCheck.AppendLine("Please complete the setting in i-Center before continue posting.")

            ' The whole message is added as one entry, and the method then ends, so no batch is
            ' read or posted.
            eRscMaster.AddFmt(sbCheck.ToString)

            Exit Sub
        End If

        ' Returns the master rows to post, one per batch. Each row needs TransactionDate,
        ' AcLocationID and AcConfirmSalesMID columns, all of which are read below.
        Dim stpSQLCommand As New SmartCommand("Exec pfSyncSQLAcConfirmSalesMSelect @AcCompanyID#s, @AcClientSocketSQLID#s")
        stpSQLCommand.SetParameter("AcCompanyID", GetCompanyID)
        stpSQLCommand.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        ' dtServerData is a field of the class, not a local, so it still holds this table after
        ' the method ends. Errors from this select are not tested before the loop. They are folded
        ' into every batch's intErrStart, so on their own they do not block a batch.
        dtServerData = stpSQLCommand.ExecuteDataTable(eRscMaster)

        ' The bar's maximum equals the master row count, and Position rises by one at the start of
        ' each batch. With 4 rows it reads 1 while the first batch runs and 4 during the last, and
        ' it is not reset after the loop.
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count

        For Each drowSQL As DataRow In dtServerData.Rows
            pbarMaster.Position += 1
            ' Lets the window repaint and handle input between batches. Everything else in a batch
            ' runs on this thread without yielding.
            Application.DoEvents()
            ' Baseline for this batch. Each later gate compares Count against it, so errors from
            ' earlier batches do not stop this one, while any error this batch adds skips its
            ' upload, confirm and IsSync update. Example: with 2 errors before and a failed select
            ' adding a third, Count 3 is not 2, so the script is never sent.
            Dim intErrStart As Integer = eRscMaster.Count

            ' Documents are picked by the master row's transaction date and location, not by its
            ' ID, so every document the procedure returns for that date and location goes into
            ' this batch's script.
            Dim stpSQL As New SmartCommand("Exec pfSyncSQLPostSalesAcCsmAsDetailSelect @DocumentDate#d, @AcLocationID#s")
            stpSQL.SetParameter("DocumentDate", Convert.ToDateTime(drowSQL("TransactionDate")))
            stpSQL.SetParameter("AcLocationID", drowSQL("AcLocationID").ToString)

            ' sbSQL collects the upload calls sent as one script through SmartSQLClient.
            ' sbConfirmSQL collects the confirm calls, which run later through SmartCommand only
            ' if the upload is found. Both are created per batch, so no statement carries over to
            ' the next master row.
            Dim sbSQL As New System.Text.StringBuilder
            Dim sbConfirmSQL As New System.Text.StringBuilder

            ' An error from this read raises eRscMaster.Count above intErrStart, and that alone
            ' later keeps the script from being sent.
            Dim dtSQL As DataTable = stpSQL.ExecuteDataTable(eRscMaster)

            ' The BEGIN TRAN here and the COMMIT after the document loop are decided by the same row count, so the
            ' script always carries both or neither.
            If dtSQL.Rows.Count > 0 Then
                ' Stops each statement in the script from sending back a row-count message.
                sbSQL.AppendLine("SET NOCOUNT ON")
                ' With XACT_ABORT ON, any runtime error inside the script rolls back the whole
                ' open transaction. The headers, lines and payments of every document in this
                ' batch therefore land together or not at all. The AcCSMiCenterUpload check after the upload tests
                ' only one document and relies on this all-or-nothing behaviour for the others.
                sbSQL.AppendLine("SET XACT_ABORT ON")
                sbSQL.AppendLine("BEGIN TRAN")
            End If

            ' Declared outside the document loop so that its last value survives for the lookup
            ' after the upload.
            Dim rDoc As String = String.Empty

            For Each drowDetail As DataRow In dtSQL.Rows
                ' After this loop rDoc holds only the last document number of the batch. That is
                ' the one document the AcCSMiCenterUpload check looks up.
                rDoc = drowDetail("DocumentNo").ToString

                ' No statement is executed in this loop. Each one is rendered into sbSQL, and the
                ' whole script is sent once after the loop. Adding a parameter means naming it in this
                ' text and setting it below, with both kept in step with the procedure it calls.
                Dim stpDetailSQL As New SmartCommand("Exec pfICenterSyncAcCSMiCenterUploadInsert @DocumentNo#s, @CardID#s, @DocumentDate#d, @SalesPerson#s, @Area#s, @ShipVia#s, @ShipAttention#s, @ShipAddress1#s, @ShipAddress2#s, @ShipAddress3#s, @ShipAddress4#s, @ShipTel1#s, @ShipTel2#s, @Amount#n, @Discount#n, @Tax#n, @Remark#s, @JobNo#s, @ControlAccount#s, @ControlDepartment#s, @DiscountAccount#s, @DiscountDepartment#s, @TaxAccount#s, @TaxDepartment#s, @TrxDate#d, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Counter#s, @Mirror_Front#s, @Mirror_Side1#s, @Mirror_Side2#s, @Mirror_Side3#s, @Mirror_Back#s, @Mirror_7Half#s, @Mirror_Other#s, @Install_Front_By#s, @Install_Side1_By#s, @Install_Side2_By#s, @Install_Side3_By#s, @Install_Back_By#s, @Install_7Half_By#s, @Install_Other_By#s, @Mechanic#s, @NewMileage#n, @LastMileage#n, @SalesOrder#s, @Package#s, @Card#n, @CardAccount#s, @BankCharges#n, @BankChargesAcc#s, @Cash#n, @Other#n, @OtherAccount#s, @DepositDate#d, @ReceiptNo#s, @Deposit#n, @CashDepartment#s, @CashRemark#s, @CardDepartment#s, @CardRemark#s, @OtherDepartment#s, @OtherRemark#s, @BankChargesDept#s, @BankChargesRemark#s, @ServiceID#s, @ServiceDesc#s, @TableNo#s, @POSCash#n, @Terminal#s, @Cashier#s, @TotalQty#n, @IsHold#s, @Tax1#n, @Tax1Account#s, @Tax1Department#s, @BankChargesType#s, @ReceiptType#s, @AllowPoint#s, @Point1#n, @Point2#n, @Point3#n, @PointMethod#s, @CollectionDate#d, @Points#n, @PointAmount#n, @Currency#s, @ExchangeRate#n, @IsPOS#s, @ExcludeDiscount#s, @Void#s, @CreditTermLogin#s, @ControlComm#n, @CardComm#n, @OtherComm#n, @Change#n, @OtherBalAcc#s, @OtherBalDept#s, @VatDate#d, @VatTrxDate#d, @IsEnableVat#s, @IsVatInclude#s, @VatType#s, @VatRate#n, @ApprovalCode#s, @CardType#s, @SupervisorLogin#s, @DocumentTime#t, @CardNo#s, @OtherBalance#n, @Point4#n, @VoidLogin#s, @DiscountLogin#s, @HandPhone#s, @VoucherAccount#s, @VoucherDepartment#s, @Voucher#n, @VoucherRemark#s, @CouponAccount#s, @CouponDepartment#s, @Coupon#n, @CouponRemark#s, @IsMemDay#s, @IsMemBonus#s, @sAllowGST#s, @fGSTAmt#n, @fGSTRate#n, @GSTAcc#s, @GSTDept#s, @DeleteLogin#s, @fLocalGSTAmt#n, @IsOnlineVOC#s, @IsRoundCents#s, @RoundAmt#n, @RoundDept#s, @RoundAcc#s, @RefundReceiptNo#s, @IsGstReg#s, @IsGstPrice#s, @CentsAdj#n, @LocalCentsAdj#n, @fGstAdj#n, @fLocalGstAdj#n, @IsIntegrate#s, @DepositNo#s, @IsCheque#s, @IsExportCSV#s, @fGSTAmtExc#n, @fLocalGSTAmtExc#n, @IsImpExp#s, @IsCapGoods#s, @Tax1fGSTAmt#n, @Tax1WGST#n, @Tax1WOGST#n, @IsTax1CompoundTax#s, @Tax1AcGstTaxCode#s")
                ' Each header parameter comes from the drowDetail column of the same name. Text
                ' columns go through ToString, so DBNull becomes an empty string, while date and
                ' numeric columns go through Convert and throw on DBNull.
                With stpDetailSQL
                    .SetParameter("DocumentNo", drowDetail("DocumentNo").ToString)
                    .SetParameter("CardID", drowDetail("CardID").ToString)
                    .SetParameter("DocumentDate", Convert.ToDateTime(drowDetail("DocumentDate")))
                    .SetParameter("SalesPerson", drowDetail("SalesPerson").ToString)
                    .SetParameter("Area", drowDetail("Area").ToString)
                    .SetParameter("ShipVia", drowDetail("ShipVia").ToString)
                    .SetParameter("ShipAttention", drowDetail("ShipAttention").ToString)
                    .SetParameter("ShipAddress1", drowDetail("ShipAddress1").ToString)
                    .SetParameter("ShipAddress2", drowDetail("ShipAddress2").ToString)
                    .SetParameter("ShipAddress3", drowDetail("ShipAddress3").ToString)
                    .SetParameter("ShipAddress4", drowDetail("ShipAddress4").ToString)
                    .SetParameter("ShipTel1", drowDetail("ShipTel1").ToString)
                    .SetParameter("ShipTel2", drowDetail("ShipTel2").ToString)
                    ' Amounts pass through Decimal and then Double for the #n parameters. If the
                    ' column holds text, Convert.ToDecimal parses it with the current culture.
                    .SetParameter("Amount", Convert.ToDouble(Convert.ToDecimal(drowDetail("Amount"))))
                    .SetParameter("Discount", Convert.ToDouble(Convert.ToDecimal(drowDetail("Discount"))))
                    .SetParameter("Tax", Convert.ToDouble(Convert.ToDecimal(drowDetail("Tax"))))
                    .SetParameter("Remark", drowDetail("Remark").ToString)
                    .SetParameter("JobNo", drowDetail("JobNo").ToString)
                    .SetParameter("ControlAccount", drowDetail("ControlAccount").ToString)
                    .SetParameter("ControlDepartment", drowDetail("ControlDepartment").ToString)
                    .SetParameter("DiscountAccount", drowDetail("DiscountAccount").ToString)
                    .SetParameter("DiscountDepartment", drowDetail("DiscountDepartment").ToString)
                    .SetParameter("TaxAccount", drowDetail("TaxAccount").ToString)
                    .SetParameter("TaxDepartment", drowDetail("TaxDepartment").ToString)
                    .SetParameter("TrxDate", Convert.ToDateTime(drowDetail("TrxDate")))
                    .SetParameter("CreateBy", drowDetail("CreateBy").ToString)
                    .SetParameter("CreateDate", Convert.ToDateTime(drowDetail("CreateDate")))
                    .SetParameter("EditBy", drowDetail("EditBy").ToString)
                    .SetParameter("EditDate", Convert.ToDateTime(drowDetail("EditDate")))
                    .SetParameter("Counter", drowDetail("Counter").ToString)
                    .SetParameter("Mirror_Front", drowDetail("Mirror_Front").ToString)
                    .SetParameter("Mirror_Side1", drowDetail("Mirror_Side1").ToString)
                    .SetParameter("Mirror_Side2", drowDetail("Mirror_Side2").ToString)
                    .SetParameter("Mirror_Side3", drowDetail("Mirror_Side3").ToString)
                    .SetParameter("Mirror_Back", drowDetail("Mirror_Back").ToString)
                    .SetParameter("Mirror_7Half", drowDetail("Mirror_7Half").ToString)
                    .SetParameter("Mirror_Other", drowDetail("Mirror_Other").ToString)
                    .SetParameter("Install_Front_By", drowDetail("Install_Front_By").ToString)
                    .SetParameter("Install_Side1_By", drowDetail("Install_Side1_By").ToString)
                    .SetParameter("Install_Side2_By", drowDetail("Install_Side2_By").ToString)
                    .SetParameter("Install_Side3_By", drowDetail("Install_Side3_By").ToString)
                    .SetParameter("Install_Back_By", drowDetail("Install_Back_By").ToString)
                    .SetParameter("Install_7Half_By", drowDetail("Install_7Half_By").ToString)
                    .SetParameter("Install_Other_By", drowDetail("Install_Other_By").ToString)
                    .SetParameter("Mechanic", drowDetail("Mechanic").ToString)
                    ' Mileages are sent as whole numbers. Convert.ToInt32 rounds a fractional
                    ' value to the nearest even integer, so 1200.5 becomes 1200 and 1201.5 becomes
                    ' 1202.
                    .SetParameter("NewMileage", Convert.ToInt32(drowDetail("NewMileage")))
                    .SetParameter("LastMileage", Convert.ToInt32(drowDetail("LastMileage")))
                    .SetParameter("SalesOrder", drowDetail("SalesOrder").ToString)
                    .SetParameter("Package", drowDetail("Package").ToString)
                    .SetParameter("Card", Convert.ToDouble(Convert.ToDecimal(drowDetail("Card"))))
                    .SetParameter("CardAccount", drowDetail("CardAccount").ToString)
                    .SetParameter("BankCharges", Convert.ToDouble(Convert.ToDecimal(drowDetail("BankCharges"))))
                    .SetParameter("BankChargesAcc", drowDetail("BankChargesAcc").ToString)
                    .SetParameter("Cash", Convert.ToDouble(Convert.ToDecimal(drowDetail("Cash"))))
                    .SetParameter("Other", Convert.ToDouble(Convert.ToDecimal(drowDetail("Other"))))
                    .SetParameter("OtherAccount", drowDetail("OtherAccount").ToString)
                    .SetParameter("DepositDate", Convert.ToDateTime(drowDetail("DepositDate")))
                    .SetParameter("ReceiptNo", drowDetail("ReceiptNo").ToString)
                    .SetParameter("Deposit", Convert.ToDouble(Convert.ToDecimal(drowDetail("Deposit"))))
                    .SetParameter("CashDepartment", drowDetail("CashDepartment").ToString)
                    .SetParameter("CashRemark", drowDetail("CashRemark").ToString)
                    .SetParameter("CardDepartment", drowDetail("CardDepartment").ToString)
                    .SetParameter("CardRemark", drowDetail("CardRemark").ToString)
                    .SetParameter("OtherDepartment", drowDetail("OtherDepartment").ToString)
                    .SetParameter("OtherRemark", drowDetail("OtherRemark").ToString)
                    .SetParameter("BankChargesDept", drowDetail("BankChargesDept").ToString)
                    .SetParameter("BankChargesRemark", drowDetail("BankChargesRemark").ToString)
                    .SetParameter("ServiceID", drowDetail("ServiceID").ToString)
                    .SetParameter("ServiceDesc", drowDetail("ServiceDesc").ToString)
                    .SetParameter("TableNo", drowDetail("TableNo").ToString)
                    .SetParameter("POSCash", Convert.ToDouble(Convert.ToDecimal(drowDetail("POSCash"))))
                    .SetParameter("Terminal", drowDetail("Terminal").ToString)
                    .SetParameter("Cashier", drowDetail("Cashier").ToString)
                    .SetParameter("TotalQty", Convert.ToDouble(Convert.ToDecimal(drowDetail("TotalQty"))))
                    .SetParameter("IsHold", drowDetail("IsHold").ToString)
                    .SetParameter("Tax1", Convert.ToDouble(Convert.ToDecimal(drowDetail("Tax1"))))
                    .SetParameter("Tax1Account", drowDetail("Tax1Account").ToString)
                    .SetParameter("Tax1Department", drowDetail("Tax1Department").ToString)
                    .SetParameter("BankChargesType", drowDetail("BankChargesType").ToString)
                    .SetParameter("ReceiptType", drowDetail("ReceiptType").ToString)
                    .SetParameter("AllowPoint", drowDetail("AllowPoint").ToString)
                    .SetParameter("Point1", Convert.ToDouble(Convert.ToDecimal(drowDetail("Point1"))))
                    .SetParameter("Point2", Convert.ToDouble(Convert.ToDecimal(drowDetail("Point2"))))
                    .SetParameter("Point3", Convert.ToDouble(Convert.ToDecimal(drowDetail("Point3"))))
                    .SetParameter("PointMethod", drowDetail("PointMethod").ToString)
                    .SetParameter("CollectionDate", Convert.ToDateTime(drowDetail("CollectionDate")))
                    .SetParameter("Points", Convert.ToDouble(Convert.ToDecimal(drowDetail("Points"))))
                    .SetParameter("PointAmount", Convert.ToDouble(Convert.ToDecimal(drowDetail("PointAmount"))))
                    .SetParameter("Currency", drowDetail("Currency").ToString)
                    .SetParameter("ExchangeRate", Convert.ToDouble(Convert.ToDecimal(drowDetail("ExchangeRate"))))
                    .SetParameter("IsPOS", drowDetail("IsPOS").ToString)
                    .SetParameter("ExcludeDiscount", drowDetail("ExcludeDiscount").ToString)
                    .SetParameter("Void", drowDetail("Void").ToString)
                    .SetParameter("CreditTermLogin", drowDetail("CreditTermLogin").ToString)
                    .SetParameter("ControlComm", drowDetail("ControlComm").ToString)
                    .SetParameter("CardComm", drowDetail("CardComm").ToString)
                    .SetParameter("OtherComm", drowDetail("OtherComm").ToString)
                    .SetParameter("Change", Convert.ToDouble(Convert.ToDecimal(drowDetail("Change"))))
                    .SetParameter("OtherBalAcc", drowDetail("OtherBalAcc").ToString)
                    .SetParameter("OtherBalDept", drowDetail("OtherBalDept").ToString)
                    .SetParameter("VatDate", Convert.ToDateTime(drowDetail("VatDate")))
                    .SetParameter("VatTrxDate", Convert.ToDateTime(drowDetail("VatTrxDate")))
                    .SetParameter("IsEnableVat", drowDetail("IsEnableVat").ToString)
                    .SetParameter("IsVatInclude", drowDetail("IsVatInclude").ToString)
                    .SetParameter("VatType", drowDetail("VatType").ToString)
                    .SetParameter("VatRate", drowDetail("VatRate").ToString)
                    .SetParameter("ApprovalCode", drowDetail("ApprovalCode").ToString)
                    .SetParameter("CardType", drowDetail("CardType").ToString)
                    .SetParameter("SupervisorLogin", drowDetail("SupervisorLogin").ToString)
                    .SetParameter("DocumentTime", Convert.ToDateTime(drowDetail("DocumentTime")))
                    .SetParameter("CardNo", drowDetail("CardNo").ToString)
                    .SetParameter("OtherBalance", Convert.ToDouble(Convert.ToDecimal(drowDetail("OtherBalance"))))
                    .SetParameter("Point4", Convert.ToDouble(Convert.ToDecimal(drowDetail("Point4"))))
                    .SetParameter("VoidLogin", drowDetail("VoidLogin").ToString)
                    .SetParameter("DiscountLogin", drowDetail("DiscountLogin").ToString)
                    .SetParameter("HandPhone", drowDetail("HandPhone").ToString)
                    .SetParameter("VoucherAccount", drowDetail("VoucherAccount").ToString)
                    .SetParameter("VoucherDepartment", drowDetail("VoucherDepartment").ToString)
                    .SetParameter("Voucher", Convert.ToDouble(Convert.ToDecimal(drowDetail("Voucher"))))
                    .SetParameter("VoucherRemark", drowDetail("VoucherRemark").ToString)
                    .SetParameter("CouponAccount", drowDetail("CouponAccount").ToString)
                    .SetParameter("CouponDepartment", drowDetail("CouponDepartment").ToString)
                    .SetParameter("Coupon", Convert.ToDouble(Convert.ToDecimal(drowDetail("Coupon"))))
                    .SetParameter("CouponRemark", drowDetail("CouponRemark").ToString)
                    .SetParameter("IsMemDay", drowDetail("IsMemDay").ToString)
                    .SetParameter("IsMemBonus", drowDetail("IsMemBonus").ToString)
                    .SetParameter("sAllowGST", drowDetail("sAllowGST").ToString)
                    .SetParameter("fGSTAmt", Convert.ToDouble(Convert.ToDecimal(drowDetail("fGSTAmt"))))
                    .SetParameter("fGSTRate", Convert.ToDouble(Convert.ToDecimal(drowDetail("fGSTRate"))))
                    .SetParameter("GSTAcc", drowDetail("GSTAcc").ToString)
                    .SetParameter("GSTDept", drowDetail("GSTDept").ToString)
                    .SetParameter("DeleteLogin", drowDetail("DeleteLogin").ToString)
                    .SetParameter("fLocalGSTAmt", Convert.ToDouble(Convert.ToDecimal(drowDetail("fLocalGSTAmt"))))
                    .SetParameter("IsOnlineVOC", drowDetail("IsOnlineVOC").ToString)
                    .SetParameter("IsRoundCents", drowDetail("IsRoundCents").ToString)
                    .SetParameter("RoundAmt", Convert.ToDouble(Convert.ToDecimal(drowDetail("RoundAmt"))))
                    .SetParameter("RoundDept", drowDetail("RoundDept").ToString)
                    .SetParameter("RoundAcc", drowDetail("RoundAcc").ToString)
                    .SetParameter("RefundReceiptNo", drowDetail("RefundReceiptNo").ToString)
                    .SetParameter("IsGstReg", drowDetail("IsGstReg").ToString)
                    .SetParameter("IsGstPrice", drowDetail("IsGstPrice").ToString)
                    .SetParameter("CentsAdj", Convert.ToDouble(Convert.ToDecimal(drowDetail("CentsAdj"))))
                    .SetParameter("LocalCentsAdj", Convert.ToDouble(Convert.ToDecimal(drowDetail("LocalCentsAdj"))))
                    .SetParameter("fGstAdj", Convert.ToDouble(Convert.ToDecimal(drowDetail("fGstAdj"))))
                    .SetParameter("fLocalGstAdj", Convert.ToDouble(Convert.ToDecimal(drowDetail("fLocalGstAdj"))))
                    .SetParameter("IsIntegrate", drowDetail("IsIntegrate").ToString)
                    .SetParameter("DepositNo", drowDetail("DepositNo").ToString)
                    .SetParameter("IsCheque", drowDetail("IsCheque").ToString)
                    .SetParameter("IsExportCSV", drowDetail("IsExportCSV").ToString)
                    .SetParameter("fGSTAmtExc", Convert.ToDouble(Convert.ToDecimal(drowDetail("fGSTAmtExc"))))
                    .SetParameter("fLocalGSTAmtExc", Convert.ToDouble(Convert.ToDecimal(drowDetail("fLocalGSTAmtExc"))))
                    .SetParameter("IsImpExp", drowDetail("IsImpExp").ToString)
                    .SetParameter("IsCapGoods", drowDetail("IsCapGoods").ToString)
                    .SetParameter("Tax1fGSTAmt", Convert.ToDouble(Convert.ToDecimal(drowDetail("Tax1fGSTAmt"))))
                    .SetParameter("Tax1WGST", Convert.ToDouble(Convert.ToDecimal(drowDetail("Tax1WGST"))))
                    .SetParameter("Tax1WOGST", Convert.ToDouble(Convert.ToDecimal(drowDetail("Tax1WOGST"))))
                    .SetParameter("IsTax1CompoundTax", drowDetail("IsTax1CompoundTax").ToString)
                    .SetParameter("Tax1AcGstTaxCode", drowDetail("Tax1AcGstTaxCode").ToString)
                    ' The header statement enters sbSQL before this document's lines and payments.
                    ' In the script, each document's header therefore precedes its own details.
                    sbSQL.AppendLine(.GenerateScript(.SQL))
                End With

                ' Lines are read per document by DocumentNo while the script is still being built.
                ' These reads run before the script is sent and outside its transaction.
                Dim stpAcCSD As New SmartCommand("Exec pfSyncSQLPostSalesAcCsdAsDetailSelect @DocumentNo#s")
                stpAcCSD.SetParameter("DocumentNo", drowDetail("DocumentNo").ToString)

                Dim dtAcCSD As DataTable = stpAcCSD.ExecuteDataTable(eRscMaster)

                ' One insert per line row. A document with no lines adds only its header, its
                ' payments and its confirm call.
                For Each drowAcCSD As DataRow In dtAcCSD.Rows
                    Dim stpDetailAcCSDSQL As New SmartCommand("Exec pfICenterSyncAcCSDiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @StockID#s, @Qty#n, @Cost#n, @Price#n, @Discount#n, @Notes#s, @Account#s, @Department#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Discount1#n, @Discount2#n, @CalTax#n, @Mechanic1#s, @Commission1#n, @Mechanic2#s, @Commission2#n, @UOM#s, @BaseUom#s, @Operator#s, @Conversion_Rate#n, @UomQty#n, @MatchType#s, @MatchDocument#s, @Item#n, @JobNo#s, @FOC#s, @StkPoint1#n, @StkPoint2#n, @StkPoint3#n, @StkPointMethod#s, @IsWeight#s, @MixID#s, @BatchNo#s, @ExpiryDate#d, @IsPwp#s, @IsFreeOne#s, @MinPriceLogin#s, @PriceCommissionRate#n, @TradeIn#s, @RefNo#s, @Brand#s, @ItemCardComm#n, @OriginalCost#n, @ISBN#s, @StkCurrency#s, @StkRate#n, @ForeignPrice#n, @GWeight#n, @ItemAmount#n, @ItemTotal#n, @NegativeQtyLogin#s, @RHeight#n, @RWidth#n, @RPrice#n, @RSquare#s, @StkPoint4#n, @StkPoints#n, @StkPointAmt#n, @IsWeightItem#s, @IsVoid#s, @Package#s, @PackageItemNo#n, @DiscountLogin#s, @recno#s, @FirstCost#n, @RowNo#n, @MinimumPrice#n, @PromoType#s, @SmCode#s, @IsMemDisc#s, @BonusRate#n, @fGSTAmt#n, @sIsGSTCom#s, @ChgPriceLogin#s, @MaxDiscPercD#n, @SuperDiscount#n, @SuperDiscountPerc#n, @fLocalGSTAmt#n, @MaxDiscD#n, @GSTAccD#s, @GSTRateD#n, @GSTDeptD#s, @PriceInput#n, @PriceWGST#n, @PriceWOGST#n, @DiscWGST#n, @DiscWOGST#n, @ItemTotalWGST#n, @IsZeroPriceTradeIn#s, @IsSerialNoFrTradeIn#s, @sIsGSTItem#s, @AcGstTaxCode#s, @IsGSTTaxExc#s")
                    With stpDetailAcCSDSQL
                        ' DocumentNo is taken from drowDetail, which ties every line insert to the
                        ' header it was fetched for.
                        .SetParameter("DocumentNo", drowDetail("DocumentNo").ToString)
                        .SetParameter("ItemNo", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("ItemNo"))))
                        .SetParameter("StockID", drowAcCSD("StockID").ToString)
                        .SetParameter("Qty", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("Qty"))))
                        .SetParameter("Cost", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("Cost"))))
                        .SetParameter("Price", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("Price"))))
                        .SetParameter("Discount", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("Discount"))))
                        .SetParameter("Notes", drowAcCSD("Notes").ToString)
                        .SetParameter("Account", drowAcCSD("Account").ToString)
                        .SetParameter("Department", drowAcCSD("Department").ToString)
                        .SetParameter("CreateBy", drowAcCSD("CreateBy").ToString)
                        .SetParameter("CreateDate", Convert.ToDateTime(drowAcCSD("CreateDate")))
                        .SetParameter("EditBy", drowAcCSD("EditBy").ToString)
                        .SetParameter("EditDate", Convert.ToDateTime(drowAcCSD("EditDate")))
                        .SetParameter("Discount1", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("Discount1"))))
                        .SetParameter("Discount2", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("Discount2"))))
                        .SetParameter("CalTax", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("CalTax"))))
                        .SetParameter("Mechanic1", drowAcCSD("Mechanic1").ToString)
                        .SetParameter("Commission1", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("Commission1"))))
                        .SetParameter("Mechanic2", drowAcCSD("Mechanic2").ToString)
                        .SetParameter("Commission2", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("Commission2"))))
                        .SetParameter("UOM", drowAcCSD("UOM").ToString)
                        .SetParameter("BaseUom", drowAcCSD("BaseUom").ToString)
                        .SetParameter("Operator", drowAcCSD("Operator").ToString)
                        .SetParameter("Conversion_Rate", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("Conversion_Rate"))))
                        .SetParameter("UomQty", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("UomQty"))))
                        .SetParameter("MatchType", drowAcCSD("MatchType").ToString)
                        .SetParameter("MatchDocument", drowAcCSD("MatchDocument").ToString)
                        .SetParameter("Item", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("Item"))))
                        .SetParameter("JobNo", drowAcCSD("JobNo").ToString)
                        .SetParameter("FOC", drowAcCSD("FOC").ToString)
                        .SetParameter("StkPoint1", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("StkPoint1"))))
                        .SetParameter("StkPoint2", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("StkPoint2"))))
                        .SetParameter("StkPoint3", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("StkPoint3"))))
                        .SetParameter("StkPointMethod", drowAcCSD("StkPointMethod").ToString)
                        .SetParameter("IsWeight", drowAcCSD("IsWeight").ToString)
                        .SetParameter("MixID", drowAcCSD("MixID").ToString)
                        .SetParameter("BatchNo", drowAcCSD("BatchNo").ToString)
                        .SetParameter("ExpiryDate", Convert.ToDateTime(drowAcCSD("ExpiryDate")))
                        .SetParameter("IsPwp", drowAcCSD("IsPwp").ToString)
                        .SetParameter("IsFreeOne", drowAcCSD("IsFreeOne").ToString)
                        .SetParameter("MinPriceLogin", drowAcCSD("MinPriceLogin").ToString)
                        .SetParameter("PriceCommissionRate", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("PriceCommissionRate"))))
                        .SetParameter("TradeIn", drowAcCSD("TradeIn").ToString)
                        .SetParameter("RefNo", drowAcCSD("RefNo").ToString)
                        .SetParameter("Brand", drowAcCSD("Brand").ToString)
                        .SetParameter("ItemCardComm", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("ItemCardComm"))))
                        .SetParameter("OriginalCost", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("OriginalCost"))))
                        .SetParameter("ISBN", drowAcCSD("ISBN").ToString)
                        .SetParameter("StkCurrency", drowAcCSD("StkCurrency").ToString)
                        .SetParameter("StkRate", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("StkRate"))))
                        .SetParameter("ForeignPrice", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("ForeignPrice"))))
                        .SetParameter("GWeight", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("GWeight"))))
                        .SetParameter("ItemAmount", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("ItemAmount"))))
                        .SetParameter("ItemTotal", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("ItemTotal"))))
                        .SetParameter("NegativeQtyLogin", drowAcCSD("NegativeQtyLogin").ToString)
                        .SetParameter("RHeight", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("RHeight"))))
                        .SetParameter("RWidth", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("RWidth"))))
                        .SetParameter("RPrice", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("RPrice"))))
                        .SetParameter("RSquare", drowAcCSD("RSquare").ToString)
                        .SetParameter("StkPoint4", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("StkPoint4"))))
                        .SetParameter("StkPoints", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("StkPoints"))))
                        .SetParameter("StkPointAmt", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("StkPointAmt"))))
                        .SetParameter("IsWeightItem", drowAcCSD("IsWeightItem").ToString)
                        .SetParameter("IsVoid", drowAcCSD("IsVoid").ToString)
                        .SetParameter("Package", drowAcCSD("Package").ToString)
                        .SetParameter("PackageItemNo", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("PackageItemNo"))))
                        .SetParameter("DiscountLogin", drowAcCSD("DiscountLogin").ToString)
                        ' A blank RecNo, including a DBNull one that ToStrings to empty, is
                        ' replaced by ItemNo's text. Example: RecNo empty and ItemNo 3 sends "3",
                        ' while RecNo "A17" is sent unchanged.
                        If drowAcCSD("RecNo").ToString = String.Empty Then
                            .SetParameter("RecNo", drowAcCSD("ItemNo").ToString)
                        Else
                            .SetParameter("RecNo", drowAcCSD("RecNo").ToString)
                        End If
                        .SetParameter("FirstCost", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("FirstCost"))))
                        .SetParameter("RowNo", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("RowNo"))))
                        .SetParameter("MinimumPrice", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("MinimumPrice"))))
                        .SetParameter("PromoType", drowAcCSD("PromoType").ToString)
                        .SetParameter("SmCode", drowAcCSD("SmCode").ToString)
                        .SetParameter("IsMemDisc", drowAcCSD("IsMemDisc").ToString)
                        .SetParameter("BonusRate", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("BonusRate"))))
                        .SetParameter("fGSTAmt", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("fGSTAmt"))))
                        .SetParameter("sIsGSTCom", drowAcCSD("sIsGSTCom").ToString)
                        .SetParameter("ChgPriceLogin", drowAcCSD("ChgPriceLogin").ToString)
                        .SetParameter("MaxDiscPercD", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("MaxDiscPercD"))))
                        .SetParameter("SuperDiscount", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("SuperDiscount"))))
                        .SetParameter("SuperDiscountPerc", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("SuperDiscountPerc"))))
                        .SetParameter("fLocalGSTAmt", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("fLocalGSTAmt"))))
                        .SetParameter("MaxDiscD", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("MaxDiscD"))))
                        .SetParameter("GSTAccD", drowAcCSD("GSTAccD").ToString)
                        .SetParameter("GSTRateD", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("GSTRateD"))))
                        .SetParameter("GSTDeptD", drowAcCSD("GSTDeptD").ToString)
                        .SetParameter("PriceInput", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("PriceInput"))))
                        .SetParameter("PriceWGST", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("PriceWGST"))))
                        .SetParameter("PriceWOGST", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("PriceWOGST"))))
                        .SetParameter("DiscWGST", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("DiscWGST"))))
                        .SetParameter("DiscWOGST", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("DiscWOGST"))))
                        .SetParameter("ItemTotalWGST", Convert.ToDouble(Convert.ToDecimal(drowAcCSD("ItemTotalWGST"))))
                        .SetParameter("IsZeroPriceTradeIn", drowAcCSD("IsZeroPriceTradeIn").ToString)
                        .SetParameter("IsSerialNoFrTradeIn", drowAcCSD("IsSerialNoFrTradeIn").ToString)
                        .SetParameter("sIsGSTItem", drowAcCSD("sIsGSTItem").ToString)
                        .SetParameter("AcGstTaxCode", drowAcCSD("AcGstTaxCode").ToString)
                        .SetParameter("IsGSTTaxExc", drowAcCSD("IsGSTTaxExc").ToString)
                        sbSQL.AppendLine(.GenerateScript(.SQL))
                    End With
                Next

                ' Payments are read per document like the lines and rendered after them. Each
                ' document's block in the script is therefore header, lines, then payments.
                Dim stpAcCSMPayment As New SmartCommand("Exec pfSyncSQLPostSalesAcCsmPaymentAsDetailSelect @DocumentNo#s")
                stpAcCSMPayment.SetParameter("DocumentNo", drowDetail("DocumentNo").ToString)

                Dim dtAcCSMPayment As DataTable = stpAcCSMPayment.ExecuteDataTable(eRscMaster)

                For Each drowAcCSMPayment As DataRow In dtAcCSMPayment.Rows
                    Dim stpDetailAcCSMPaymentSQL As New SmartCommand("Exec pfICenterSyncAcCSMPaymentiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @AcPaymentCode#s, @Amount#n, @CardNo#s, @ApprovalCode#s, @BankCharges#n, @BankName#s, @CardName#s, @PaymentType#s, @GLCode#s")
                    With stpDetailAcCSMPaymentSQL
                        .SetParameter("DocumentNo", drowAcCSMPayment("DocumentNo").ToString)
                        .SetParameter("ItemNo", drowAcCSMPayment("ItemNo").ToString)
                        .SetParameter("AcPaymentCode", drowAcCSMPayment("AcPaymentCode").ToString)
                        ' Amount and BankCharges go through ToString before Convert.ToDecimal, so
                        ' they are parsed as text with the current culture. A DBNull value becomes
                        ' an empty string, and the parse then throws a FormatException outside any
                        ' Try.
                        .SetParameter("Amount", Convert.ToDouble(Convert.ToDecimal(drowAcCSMPayment("Amount").ToString)))
                        .SetParameter("CardNo", drowAcCSMPayment("CardNo").ToString)
                        .SetParameter("ApprovalCode", drowAcCSMPayment("ApprovalCode").ToString)
                        .SetParameter("BankCharges", Convert.ToDouble(Convert.ToDecimal(drowAcCSMPayment("BankCharges").ToString)))
                        .SetParameter("BankName", drowAcCSMPayment("BankName").ToString)
                        .SetParameter("CardName", drowAcCSMPayment("CardName").ToString)
                        .SetParameter("PaymentType", drowAcCSMPayment("PaymentType").ToString)
                        .SetParameter("GLCode", drowAcCSMPayment("GLCode").ToString)
                        sbSQL.AppendLine(.GenerateScript(.SQL))
                    End With
                Next

                ' The confirm call is only rendered here into sbConfirmSQL. It runs after the
                ' upload is verified, in a separate batch that is not inside the upload script's
                ' transaction.
                Dim stpConfirm As New SmartCommand("Exec pfSyncSQLPostSalesAcCsmConfirm @DocumentNo#s, @RefNo#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n")
                With stpConfirm
                    .SetParameter("DocumentNo", drowDetail("DocumentNo").ToString)
                    ' RefNo repeats the document number passed as DocumentNo.
                    .SetParameter("RefNo", drowDetail("DocumentNo").ToString)
                    ' The audit values are fixed: both users are the literal i-Center, both dates
                    ' are Now at the moment this document is rendered, and Stamp is 0.
                    .SetParameter("CreateBy", "i-Center")
                    .SetParameter("CreateDate", Now)
                    .SetParameter("EditBy", "i-Center")
                    .SetParameter("EditDate", Now)
                    .SetParameter("Stamp", 0)
                    sbConfirmSQL.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            If dtSQL.Rows.Count > 0 Then
                sbSQL.AppendLine("COMMIT")
            End If

            Try
                ' The plain SqlCommand only carries the script text, command type and timeout.
                ' SmartSQLClient executes it, while the reads and the confirm go through
                ' SmartCommand.
                Using objCommand As New SqlClient.SqlCommand With {.CommandType = CommandType.Text}
                    objCommand.CommandText = sbSQL.ToString
                    ' CommandTimeout is in seconds, so 60000 allows about 16.7 hours for the whole
                    ' script.
                    objCommand.CommandTimeout = 60000

                    ' The script is sent only when this batch's reads recorded no error, and its
                    ' errors are added to eRscMaster, after the earlier batches' errors. Either
                    ' kind stops the confirm and the IsSync update for this batch.
                    If eRscMaster.Count = intErrStart Then
                        ' Returns its own error list. A non-empty list is added to eRscMaster as
                        ' one entry holding its Text, which raises Count above intErrStart and
                        ' blocks the later steps of this batch.
                        Dim eRscSQL As SmartAccErrMsgList = SmartSQLClient.Instance().ExecuteNonQuery(objCommand)
                        If eRscSQL.Count > 0 Then eRscMaster.Add(eRscSQL.Text)
                    End If
                End Using
            Catch ex As Exception
                ' An exception from building or sending the script is caught here. Adding the
                ' message raises Count, so this batch's lookup, confirm and IsSync update are
                ' skipped, and the loop moves on to the next master row.
                eRscMaster.Add("Unable to insert record to SmartSQL." & vbNewLine & ex.ToString)
            End Try

            ' IsConfirm becomes True only when the uploaded document is found, and it gates the
            ' IsSync update at the end of the batch.
            Dim IsConfirm As Boolean = False

            Try
                ' Skipped when any read, the upload or the script execution in this batch added an
                ' error.
                If eRscMaster.Count = intErrStart Then
                    ' Runs through SmartSQLClientCommand, the same client that received the
                    ' script, and checks only whether a row exists for rDoc.
                    Dim cmdUploadCheck As New SmartSQLClientCommand("Select 1 As rCount From AcCSMiCenterUpload Where DocumentNo=@DocumentNo#s")
                    cmdUploadCheck.SetParameter("DocumentNo", rDoc)

                    ' An error from the lookup goes into eRscMaster. IsConfirm stays False, and
                    ' the IsSync update is blocked.
                    Dim dtUploaded As DataTable = cmdUploadCheck.ExecuteDataTable(eRscMaster)

                    ' Example: a batch with documents D1, D2 and D3 looks up D3 only. If D3 is
                    ' found, all three confirm calls in sbConfirmSQL run together.
                    If dtUploaded.Rows.Count > 0 Then
                        ' Set before the confirm runs, so it stays True even if the confirm fails.
                        ' In that case the raised error count is what stops the IsSync update.
                        IsConfirm = True
                        ' The whole text of sbConfirmSQL becomes one command, so every document of
                        ' the batch is confirmed in a single call.
                        Dim cmdConfirmBatch As New SmartCommand(sbConfirmSQL.ToString)
                        cmdConfirmBatch.ExecuteNonQueryCommand(eRscMaster)
                    End If
                End If

            Catch ex As Exception
                ' An exception from the lookup or the confirm is recorded here. Count then exceeds
                ' intErrStart, so this master row is not marked.
                eRscMaster.Add("Unable to insert record to AcCsmConfirm." & vbNewLine & ex.ToString)
            End Try

            ' Both conditions are needed: IsConfirm shows the upload was found, and the count
            ' shows that no step of this batch, the confirm included, added an error. A batch that
            ' fails either test leaves IsSync unchanged on its master row.
            If eRscMaster.Count = intErrStart And IsConfirm = True Then
                ' Marks only this batch's master row, chosen by its AcConfirmSalesMID. An error
                ' from this update is added to eRscMaster, and since it is the last step, it
                ' changes no other step of this batch, and later batches are judged by their own
                ' baselines.
                Dim stpUpdateMaster As New SmartCommand("Update AcConfirmSalesM Set IsSync='Y' WHERE AcConfirmSalesMID = @AcConfirmSalesMID#s")
                stpUpdateMaster.SetParameter("AcConfirmSalesMID", drowSQL("AcConfirmSalesMID").ToString)
                stpUpdateMaster.ExecuteNonQueryCommand(eRscMaster)
            End If

        Next

    End Sub
End Class
