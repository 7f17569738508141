Imports System.Data.SqlClient
Imports SmartAccLibrary
Imports SmartAccLibrary.TaskLib
Imports DevExpress.XtraEditors
Imports system.Math
Imports System.Text

Partial Public Class SyncDepositSales
    Inherits SmartSync

    ''' <summary>
    ''' Posting action and method are only set in DoInitSettings.
    ''' </summary>
    Private Enum enumSmartSQLPostingAction
        AUTO = 1
        MANUAL = 2
    End Enum
    Private FPostingAction As enumSmartSQLPostingAction

    Private Enum enumSmartSQLPostingMethod
        SUMMARY = 1
        DETAIL = 2
    End Enum
    Private FPostingMethod As enumSmartSQLPostingMethod

    ''' <summary>
    ''' DownloadAll is kept in the inherited IsFreshDownloadAll member.
    ''' </summary>
    Public Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub

    ''' <summary>
    ''' Uploads every confirmed deposit document, then runs the deposit posting procedure once.
    ''' Errors are collected in eRscMaster, and most failures do not raise an exception to the
    ''' caller.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, _
                               ByRef eRscMaster As SmartAccErrMsgList)

        DoInitSettings(eRscMaster)

        ' The final posting procedure below runs even when this step stopped early on the
        ' payment-code check or recorded errors.
        DoAutoPostingInDetail(pbarMaster, eRscMaster)

        Try
            Using Cmd As New SqlCommand With {.CommandType = CommandType.Text}
                Dim myErr As SmartAccErrMsgList
                Cmd.CommandText = "Exec PfPostICenterDepositUpload"
                ' CommandTimeout is in seconds. 60000 seconds is about 16.7 hours.
                Cmd.CommandTimeout = 60000

                myErr = New SmartAccErrMsgList
                myErr = SmartSQLClient.Instance().ExecuteNonQuery(Cmd)

                ' All messages from the procedure are joined into one entry through Text.
                If myErr.Count > 0 Then eRscMaster.Add(myErr.Text)
            End Using
        Catch ex As Exception
            eRscMaster.Add("Error on PfPostICenterSalesUpload." & vbNewLine & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Fixes the posting mode to automatic and detailed on every run. DoAutoPostingInDetail is
    ''' called regardless of these values.
    ''' </summary>
    Private Sub DoInitSettings(ByRef eRscMaster As SmartAccErrMsgList)
        FPostingAction = enumSmartSQLPostingAction.AUTO
        FPostingMethod = enumSmartSQLPostingMethod.DETAIL
    End Sub

    ''' <summary>
    ''' Checks payment-code mappings, then uploads each deposit document with its items and payments
    ''' in its own transaction and confirms it. Documents are handled one at a time, so a failure on
    ''' one document does not undo documents already uploaded.
    ''' </summary>
    Private Sub DoAutoPostingInDetail(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)

        ' Runs before any document is read, so an unmapped payment code blocks the whole run.
        Dim PaymentCodeChk As New SmartCommand("EXEC pfSyncSQLDepositAcPaymentCodeCheck @AcCompanyID#s,@AcClientSocketSQLID#s")
        PaymentCodeChk.SetParameter("AcCompanyID", GetCompanyID)
        PaymentCodeChk.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        Dim dtChk As DataTable = PaymentCodeChk.ExecuteDataTable(eRscMaster)

        ' Count covers every entry in the list, including any the caller passed in. A non-empty
        ' list on entry stops the upload just as an error from the check query does.
        If eRscMaster.Count > 0 Then
            Exit Sub
        End If

        ' Each returned row is a payment code with no ledger mapping. When any code is unmapped,
        ' no document is uploaded at all. The first column of every row is listed in the message
        ' so the user can fix the mapping first.
        If dtChk.Rows.Count > 0 Then

            Dim sb As New StringBuilder
            sb.AppendLine("The following payment code is not set in GL Payment Mapping:")
            For Each r As DataRow In dtChk.Rows
                sb.AppendLine(r(0).ToString)
            Next
            sb.AppendLine("")
            sb.AppendLine("Please complete the setting in i-Center before continue posting.")

            eRscMaster.AddFmt(sb.ToString)
            Exit Sub
        End If
        ' Selects the documents waiting for confirmation for this company and client socket.
        Dim SMSOQLTrans As New SmartCommand("Exec pfSyncSQLPostDepositAcCsmDepositToConfirmSelect @AcCompanyID#s, @AcClientSocketSQLID#s")
        SMSOQLTrans.SetParameter("AcCompanyID", GetCompanyID())
        SMSOQLTrans.SetParameter("AcClientSocketSQLID", AcClientSocketID)

        ' The result is kept in dtServerData rather than a local variable.
        dtServerData = SMSOQLTrans.ExecuteDataTable(eRscMaster)

        pbarMaster.Position = 0
        ' The maximum is the number of documents. With no documents the loop is skipped and the
        ' bar stays at 0.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        For Each drSMSOQLTrans As DataRow In dtServerData.Rows
            ' Position advances before each document is processed. It equals Maximum once the last
            ' document starts.
            pbarMaster.Position = (pbarMaster.Position + 1)
            ' Pumps the message queue between documents so the progress bar repaints. Queued UI
            ' events also run at this point, in the middle of the loop.
            Application.DoEvents()
            Dim intErrStart As Integer = eRscMaster.Count

            Dim SMOQLSyncTrans As New SmartCommand("Exec pfSyncSQLPostDepositAcCsmDepositAsDetailAutoSelect @DocumentNo#s")
            SMOQLSyncTrans.SetParameter("DocumentNo", drSMSOQLTrans("DocumentNo").ToString)

            ' Two scripts are built for each document. The insert script runs as one transaction.
            ' The confirm script runs afterwards as a separate command, outside that transaction.
            ' If the insert commits and the confirm then fails, the document is uploaded but left
            ' unconfirmed.
            Dim sb_InsertMaster As New StringBuilder
            Dim sb_UpdateMaster As New StringBuilder

            Dim dtSMOQLSyncTrans As DataTable = SMOQLSyncTrans.ExecuteDataTable(eRscMaster)

            ' The transaction wrapper is added only when the document has header rows. A document
            ' with none produces no BEGIN TRAN and no COMMIT.
            If dtSMOQLSyncTrans.Rows.Count > 0 Then
                ' NOCOUNT stops the server from sending a row-count message for every statement in
                ' the script.
                sb_InsertMaster.AppendLine("SET NOCOUNT ON")
                ' XACT_ABORT makes any runtime error in the script roll back the whole
                ' transaction. A document's header, items and payments are therefore stored
                ' together or not at all, and the COMMIT appended below is never reached after a
                ' failure.
                sb_InsertMaster.AppendLine("SET XACT_ABORT ON")
                sb_InsertMaster.AppendLine("BEGIN TRAN")
            End If
            

            For Each drSMOQLSyncTrans As DataRow In dtSMOQLSyncTrans.Rows

                '*********************** INSERT i-Center Master Sales ***********************

                Dim SMSOQLTransInsert_Master As New SmartCommand("Exec pfICenterSyncAcCSMDepositiCenterUploadInsert @DocumentNo#s, @CardID#s, @DocumentDate#d, @SalesPerson#s, @Area#s, @ShipVia#s, @ShipAttention#s, @ShipAddress1#s, @ShipAddress2#s, @ShipAddress3#s, @ShipAddress4#s, @ShipTel1#s, @ShipTel2#s, @Amount#n, @Discount#n, @Tax#n, @Remark#s, @JobNo#s, @ControlAccount#s, @ControlDepartment#s, @DiscountAccount#s, @DiscountDepartment#s, @TaxAccount#s, @TaxDepartment#s, @TrxDate#d, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Counter#s, @Mirror_Front#s, @Mirror_Side1#s, @Mirror_Side2#s, @Mirror_Side3#s, @Mirror_Back#s, @Mirror_7Half#s, @Mirror_Other#s, @Install_Front_By#s, @Install_Side1_By#s, @Install_Side2_By#s, @Install_Side3_By#s, @Install_Back_By#s, @Install_7Half_By#s, @Install_Other_By#s, @Mechanic#s, @NewMileage#n, @LastMileage#n, @SalesOrder#s, @Package#s, @Card#n, @CardAccount#s, @BankCharges#n, @BankChargesAcc#s, @Cash#n, @Other#n, @OtherAccount#s, @DepositDate#d, @ReceiptNo#s, @Deposit#n, @CashDepartment#s, @CashRemark#s, @CardDepartment#s, @CardRemark#s, @OtherDepartment#s, @OtherRemark#s, @BankChargesDept#s, @BankChargesRemark#s, @ServiceID#s, @ServiceDesc#s, @TableNo#s, @POSCash#n, @Terminal#s, @Cashier#s, @TotalQty#n, @IsHold#s, @Tax1#n, @Tax1Account#s, @Tax1Department#s, @BankChargesType#s, @ReceiptType#s, @AllowPoint#s, @Point1#n, @Point2#n, @Point3#n, @PointMethod#s, @CollectionDate#d, @Points#n, @PointAmount#n, @Currency#s, @ExchangeRate#n, @IsPOS#s, @ExcludeDiscount#s, @Void#s, @CreditTermLogin#s, @ControlComm#n, @CardComm#n, @OtherComm#n, @Change#n, @OtherBalAcc#s, @OtherBalDept#s, @VatDate#d, @VatTrxDate#d, @IsEnableVat#s, @IsVatInclude#s, @VatType#s, @VatRate#n, @ApprovalCode#s, @CardType#s, @SupervisorLogin#s, @DocumentTime#d, @CardNo#s, @OtherBalance#n, @Point4#n, @VoidLogin#s, @DiscountLogin#s, @HandPhone#s, @VoucherAccount#s, @VoucherDepartment#s, @Voucher#n, @VoucherRemark#s, @CouponAccount#s, @CouponDepartment#s, @Coupon#n, @CouponRemark#s, @IsMemDay#s, @IsMemBonus#s, @sAllowGST#s, @fGSTAmt#n, @fGSTRate#n, @GSTAcc#s, @GSTDept#s, @DeleteLogin#s, @fLocalGSTAmt#n, @IsOnlineVOC#s, @IsRoundCents#s, @RoundAmt#n, @RoundDept#s, @RoundAcc#s, @RefundReceiptNo#s, @IsGstReg#s, @IsGstPrice#s, @CentsAdj#n, @LocalCentsAdj#n, @fGstAdj#n, @fLocalGstAdj#n, @IsIntegrate#s, @DepositNo#s, @IsCheque#s, @IsExportCSV#s, @fGSTAmtExc#n, @fLocalGSTAmtExc#n, @IsImpExp#s, @IsCapGoods#s, @Tax1fGSTAmt#n, @Tax1WGST#n, @Tax1WOGST#n, @IsTax1CompoundTax#s, @Tax1AcGstTaxCode#s, @DocumentStatus#s, @RefNo#s, @DepositCollectionDate#t, @IsDepositVoid#s, @DepositRemark#s, @IsDepositRefund#s, @AmountDepositGSTAmount#n")
                With SMSOQLTransInsert_Master
                    .SetParameter("DocumentNo", drSMOQLSyncTrans("DocumentNo").ToString)
                    .SetParameter("CardID", drSMOQLSyncTrans("CardID").ToString)
                    ' CDate and CDec throw InvalidCastException on a DBNull column, while ToString
                    ' turns DBNull into an empty string. Every date and numeric column must be
                    ' non-null, but text columns may be null. Nothing in this loop catches these
                    ' conversion errors. Such an exception leaves SynchronizeData before the final
                    ' posting procedure runs.
                    .SetParameter("DocumentDate", CDate(drSMOQLSyncTrans("DocumentDate")))
                    .SetParameter("SalesPerson", drSMOQLSyncTrans("SalesPerson").ToString)
                    .SetParameter("Area", drSMOQLSyncTrans("Area").ToString)
                    .SetParameter("ShipVia", drSMOQLSyncTrans("ShipVia").ToString)
                    .SetParameter("ShipAttention", drSMOQLSyncTrans("ShipAttention").ToString)
                    .SetParameter("ShipAddress1", drSMOQLSyncTrans("ShipAddress1").ToString)
                    .SetParameter("ShipAddress2", drSMOQLSyncTrans("ShipAddress2").ToString)
                    .SetParameter("ShipAddress3", drSMOQLSyncTrans("ShipAddress3").ToString)
                    .SetParameter("ShipAddress4", drSMOQLSyncTrans("ShipAddress4").ToString)
                    .SetParameter("ShipTel1", drSMOQLSyncTrans("ShipTel1").ToString)
                    .SetParameter("ShipTel2", drSMOQLSyncTrans("ShipTel2").ToString)
                    .SetParameter("Amount", CDbl(CDec(drSMOQLSyncTrans("Amount"))))
                    .SetParameter("Discount", CDbl(CDec(drSMOQLSyncTrans("Discount"))))
                    .SetParameter("Tax", CDbl(CDec(drSMOQLSyncTrans("Tax"))))
                    .SetParameter("Remark", drSMOQLSyncTrans("Remark").ToString)
                    .SetParameter("JobNo", drSMOQLSyncTrans("JobNo").ToString)
                    .SetParameter("ControlAccount", drSMOQLSyncTrans("ControlAccount").ToString)
                    .SetParameter("ControlDepartment", drSMOQLSyncTrans("ControlDepartment").ToString)
                    .SetParameter("DiscountAccount", drSMOQLSyncTrans("DiscountAccount").ToString)
                    .SetParameter("DiscountDepartment", drSMOQLSyncTrans("DiscountDepartment").ToString)
                    .SetParameter("TaxAccount", drSMOQLSyncTrans("TaxAccount").ToString)
                    .SetParameter("TaxDepartment", drSMOQLSyncTrans("TaxDepartment").ToString)
                    .SetParameter("TrxDate", CDate(drSMOQLSyncTrans("TrxDate")))
                    .SetParameter("CreateBy", drSMOQLSyncTrans("CreateBy").ToString)
                    .SetParameter("CreateDate", CDate(drSMOQLSyncTrans("CreateDate")))
                    .SetParameter("EditBy", drSMOQLSyncTrans("EditBy").ToString)
                    .SetParameter("EditDate", CDate(drSMOQLSyncTrans("EditDate")))
                    .SetParameter("Counter", drSMOQLSyncTrans("Counter").ToString)
                    .SetParameter("Mirror_Front", drSMOQLSyncTrans("Mirror_Front").ToString)
                    .SetParameter("Mirror_Side1", drSMOQLSyncTrans("Mirror_Side1").ToString)
                    .SetParameter("Mirror_Side2", drSMOQLSyncTrans("Mirror_Side2").ToString)
                    .SetParameter("Mirror_Side3", drSMOQLSyncTrans("Mirror_Side3").ToString)
                    .SetParameter("Mirror_Back", drSMOQLSyncTrans("Mirror_Back").ToString)
                    .SetParameter("Mirror_7Half", drSMOQLSyncTrans("Mirror_7Half").ToString)
                    .SetParameter("Mirror_Other", drSMOQLSyncTrans("Mirror_Other").ToString)
                    .SetParameter("Install_Front_By", drSMOQLSyncTrans("Install_Front_By").ToString)
                    .SetParameter("Install_Side1_By", drSMOQLSyncTrans("Install_Side1_By").ToString)
                    .SetParameter("Install_Side2_By", drSMOQLSyncTrans("Install_Side2_By").ToString)
                    .SetParameter("Install_Side3_By", drSMOQLSyncTrans("Install_Side3_By").ToString)
                    .SetParameter("Install_Back_By", drSMOQLSyncTrans("Install_Back_By").ToString)
                    .SetParameter("Install_7Half_By", drSMOQLSyncTrans("Install_7Half_By").ToString)
                    .SetParameter("Install_Other_By", drSMOQLSyncTrans("Install_Other_By").ToString)
                    .SetParameter("Mechanic", drSMOQLSyncTrans("Mechanic").ToString)
                    ' CInt rounds halves to the nearest even number, so 2.5 becomes 2 and 3.5
                    ' becomes 4. It throws OverflowException above 2,147,483,647.
                    .SetParameter("NewMileage", CInt(drSMOQLSyncTrans("NewMileage")))
                    .SetParameter("LastMileage", CInt(drSMOQLSyncTrans("LastMileage")))
                    .SetParameter("SalesOrder", drSMOQLSyncTrans("SalesOrder").ToString)
                    .SetParameter("Package", drSMOQLSyncTrans("Package").ToString)
                    .SetParameter("Card", CDbl(CDec(drSMOQLSyncTrans("Card"))))
                    .SetParameter("CardAccount", drSMOQLSyncTrans("CardAccount").ToString)
                    .SetParameter("BankCharges", CDbl(CDec(drSMOQLSyncTrans("BankCharges"))))
                    .SetParameter("BankChargesAcc", drSMOQLSyncTrans("BankChargesAcc").ToString)
                    .SetParameter("Cash", CDbl(CDec(drSMOQLSyncTrans("Cash"))))
                    .SetParameter("Other", CDbl(CDec(drSMOQLSyncTrans("Other"))))
                    .SetParameter("OtherAccount", drSMOQLSyncTrans("OtherAccount").ToString)
                    .SetParameter("DepositDate", CDate(drSMOQLSyncTrans("DepositDate")))
                    .SetParameter("ReceiptNo", drSMOQLSyncTrans("ReceiptNo").ToString)
                    .SetParameter("Deposit", CDbl(CDec(drSMOQLSyncTrans("Deposit"))))
                    .SetParameter("CashDepartment", drSMOQLSyncTrans("CashDepartment").ToString)
                    .SetParameter("CashRemark", drSMOQLSyncTrans("CashRemark").ToString)
                    .SetParameter("CardDepartment", drSMOQLSyncTrans("CardDepartment").ToString)
                    .SetParameter("CardRemark", drSMOQLSyncTrans("CardRemark").ToString)
                    .SetParameter("OtherDepartment", drSMOQLSyncTrans("OtherDepartment").ToString)
                    .SetParameter("OtherRemark", drSMOQLSyncTrans("OtherRemark").ToString)
                    .SetParameter("BankChargesDept", drSMOQLSyncTrans("BankChargesDept").ToString)
                    .SetParameter("BankChargesRemark", drSMOQLSyncTrans("BankChargesRemark").ToString)
                    .SetParameter("ServiceID", drSMOQLSyncTrans("ServiceID").ToString)
                    .SetParameter("ServiceDesc", drSMOQLSyncTrans("ServiceDesc").ToString)
                    .SetParameter("TableNo", drSMOQLSyncTrans("TableNo").ToString)
                    .SetParameter("POSCash", CDbl(CDec(drSMOQLSyncTrans("POSCash"))))
                    .SetParameter("Terminal", drSMOQLSyncTrans("Terminal").ToString)
                    .SetParameter("Cashier", drSMOQLSyncTrans("Cashier").ToString)
                    .SetParameter("TotalQty", CDbl(CDec(drSMOQLSyncTrans("TotalQty"))))
                    .SetParameter("IsHold", drSMOQLSyncTrans("IsHold").ToString)
                    .SetParameter("Tax1", CDbl(CDec(drSMOQLSyncTrans("Tax1"))))
                    .SetParameter("Tax1Account", drSMOQLSyncTrans("Tax1Account").ToString)
                    .SetParameter("Tax1Department", drSMOQLSyncTrans("Tax1Department").ToString)
                    .SetParameter("BankChargesType", drSMOQLSyncTrans("BankChargesType").ToString)
                    .SetParameter("ReceiptType", drSMOQLSyncTrans("ReceiptType").ToString)
                    .SetParameter("AllowPoint", drSMOQLSyncTrans("AllowPoint").ToString)
                    .SetParameter("Point1", CDbl(CDec(drSMOQLSyncTrans("Point1"))))
                    .SetParameter("Point2", CDbl(CDec(drSMOQLSyncTrans("Point2"))))
                    .SetParameter("Point3", CDbl(CDec(drSMOQLSyncTrans("Point3"))))
                    .SetParameter("PointMethod", drSMOQLSyncTrans("PointMethod").ToString)
                    .SetParameter("CollectionDate", CDate(drSMOQLSyncTrans("CollectionDate")))
                    .SetParameter("Points", CDbl(CDec(drSMOQLSyncTrans("Points"))))
                    .SetParameter("PointAmount", CDbl(CDec(drSMOQLSyncTrans("PointAmount"))))
                    .SetParameter("Currency", drSMOQLSyncTrans("Currency").ToString)
                    .SetParameter("ExchangeRate", CDbl(CDec(drSMOQLSyncTrans("ExchangeRate"))))
                    .SetParameter("IsPOS", drSMOQLSyncTrans("IsPOS").ToString)
                    .SetParameter("ExcludeDiscount", drSMOQLSyncTrans("ExcludeDiscount").ToString)
                    .SetParameter("Void", drSMOQLSyncTrans("Void").ToString)
                    .SetParameter("CreditTermLogin", drSMOQLSyncTrans("CreditTermLogin").ToString)
                    .SetParameter("ControlComm", drSMOQLSyncTrans("ControlComm").ToString)
                    .SetParameter("CardComm", drSMOQLSyncTrans("CardComm").ToString)
                    .SetParameter("OtherComm", drSMOQLSyncTrans("OtherComm").ToString)
                    .SetParameter("Change", CDbl(CDec(drSMOQLSyncTrans("Change"))))
                    .SetParameter("OtherBalAcc", drSMOQLSyncTrans("OtherBalAcc").ToString)
                    .SetParameter("OtherBalDept", drSMOQLSyncTrans("OtherBalDept").ToString)
                    .SetParameter("VatDate", CDate(drSMOQLSyncTrans("VatDate")))
                    .SetParameter("VatTrxDate", CDate(drSMOQLSyncTrans("VatTrxDate")))
                    .SetParameter("IsEnableVat", drSMOQLSyncTrans("IsEnableVat").ToString)
                    .SetParameter("IsVatInclude", drSMOQLSyncTrans("IsVatInclude").ToString)
                    .SetParameter("VatType", drSMOQLSyncTrans("VatType").ToString)
                    .SetParameter("VatRate", drSMOQLSyncTrans("VatRate").ToString)
                    .SetParameter("ApprovalCode", drSMOQLSyncTrans("ApprovalCode").ToString)
                    .SetParameter("CardType", drSMOQLSyncTrans("CardType").ToString)
                    .SetParameter("SupervisorLogin", drSMOQLSyncTrans("SupervisorLogin").ToString)
                    .SetParameter("DocumentTime", CDate(drSMOQLSyncTrans("DocumentTime")))
                    .SetParameter("CardNo", drSMOQLSyncTrans("CardNo").ToString)
                    .SetParameter("OtherBalance", CDbl(CDec(drSMOQLSyncTrans("OtherBalance"))))
                    .SetParameter("Point4", CDbl(CDec(drSMOQLSyncTrans("Point4"))))
                    .SetParameter("VoidLogin", drSMOQLSyncTrans("VoidLogin").ToString)
                    .SetParameter("DiscountLogin", drSMOQLSyncTrans("DiscountLogin").ToString)
                    .SetParameter("HandPhone", drSMOQLSyncTrans("HandPhone").ToString)
                    .SetParameter("VoucherAccount", drSMOQLSyncTrans("VoucherAccount").ToString)
                    .SetParameter("VoucherDepartment", drSMOQLSyncTrans("VoucherDepartment").ToString)
                    .SetParameter("Voucher", CDbl(CDec(drSMOQLSyncTrans("Voucher"))))
                    .SetParameter("VoucherRemark", drSMOQLSyncTrans("VoucherRemark").ToString)
                    .SetParameter("CouponAccount", drSMOQLSyncTrans("CouponAccount").ToString)
                    .SetParameter("CouponDepartment", drSMOQLSyncTrans("CouponDepartment").ToString)
                    .SetParameter("Coupon", CDbl(CDec(drSMOQLSyncTrans("Coupon"))))
                    .SetParameter("CouponRemark", drSMOQLSyncTrans("CouponRemark").ToString)
                    .SetParameter("IsMemDay", drSMOQLSyncTrans("IsMemDay").ToString)
                    .SetParameter("IsMemBonus", drSMOQLSyncTrans("IsMemBonus").ToString)
                    .SetParameter("sAllowGST", drSMOQLSyncTrans("sAllowGST").ToString)
                    .SetParameter("fGSTAmt", CDbl(CDec(drSMOQLSyncTrans("fGSTAmt"))))
                    .SetParameter("fGSTRate", CDbl(CDec(drSMOQLSyncTrans("fGSTRate"))))
                    .SetParameter("GSTAcc", drSMOQLSyncTrans("GSTAcc").ToString)
                    .SetParameter("GSTDept", drSMOQLSyncTrans("GSTDept").ToString)
                    .SetParameter("DeleteLogin", drSMOQLSyncTrans("DeleteLogin").ToString)
                    .SetParameter("fLocalGSTAmt", CDbl(CDec(drSMOQLSyncTrans("fLocalGSTAmt"))))
                    .SetParameter("IsOnlineVOC", drSMOQLSyncTrans("IsOnlineVOC").ToString)
                    .SetParameter("IsRoundCents", drSMOQLSyncTrans("IsRoundCents").ToString)
                    .SetParameter("RoundAmt", CDbl(CDec(drSMOQLSyncTrans("RoundAmt"))))
                    .SetParameter("RoundDept", drSMOQLSyncTrans("RoundDept").ToString)
                    .SetParameter("RoundAcc", drSMOQLSyncTrans("RoundAcc").ToString)
                    .SetParameter("RefundReceiptNo", drSMOQLSyncTrans("RefundReceiptNo").ToString)
                    .SetParameter("IsGstReg", drSMOQLSyncTrans("IsGstReg").ToString)
                    .SetParameter("IsGstPrice", drSMOQLSyncTrans("IsGstPrice").ToString)
                    .SetParameter("CentsAdj", CDbl(CDec(drSMOQLSyncTrans("CentsAdj"))))
                    .SetParameter("LocalCentsAdj", CDbl(CDec(drSMOQLSyncTrans("LocalCentsAdj"))))
                    .SetParameter("fGstAdj", CDbl(CDec(drSMOQLSyncTrans("fGstAdj"))))
                    .SetParameter("fLocalGstAdj", CDbl(CDec(drSMOQLSyncTrans("fLocalGstAdj"))))
                    .SetParameter("IsIntegrate", drSMOQLSyncTrans("IsIntegrate").ToString)
                    .SetParameter("DepositNo", drSMOQLSyncTrans("DepositNo").ToString)
                    .SetParameter("IsCheque", drSMOQLSyncTrans("IsCheque").ToString)
                    .SetParameter("IsExportCSV", drSMOQLSyncTrans("IsExportCSV").ToString)
                    .SetParameter("fGSTAmtExc", CDbl(CDec(drSMOQLSyncTrans("fGSTAmtExc"))))
                    .SetParameter("fLocalGSTAmtExc", CDbl(CDec(drSMOQLSyncTrans("fLocalGSTAmtExc"))))
                    .SetParameter("IsImpExp", drSMOQLSyncTrans("IsImpExp").ToString)
                    .SetParameter("IsCapGoods", drSMOQLSyncTrans("IsCapGoods").ToString)
                    .SetParameter("Tax1fGSTAmt", CDbl(CDec(drSMOQLSyncTrans("Tax1fGSTAmt"))))
                    .SetParameter("Tax1WGST", CDbl(CDec(drSMOQLSyncTrans("Tax1WGST"))))
                    .SetParameter("Tax1WOGST", CDbl(CDec(drSMOQLSyncTrans("Tax1WOGST"))))
                    .SetParameter("IsTax1CompoundTax", drSMOQLSyncTrans("IsTax1CompoundTax").ToString)
                    .SetParameter("Tax1AcGstTaxCode", drSMOQLSyncTrans("Tax1AcGstTaxCode").ToString)
                    .SetParameter("DocumentStatus", drSMOQLSyncTrans("DocumentStatus").ToString)
                    .SetParameter("RefNo", drSMOQLSyncTrans("RefNo").ToString)
                    .SetParameter("DepositCollectionDate", CDate(drSMOQLSyncTrans("DepositCollectionDate")))
                    .SetParameter("IsDepositVoid", drSMOQLSyncTrans("IsDepositVoid").ToString)
                    .SetParameter("DepositRemark", drSMOQLSyncTrans("DepositRemark").ToString)
                    .SetParameter("IsDepositRefund", drSMOQLSyncTrans("IsDepositRefund").ToString)
                    .SetParameter("AmountDepositGSTAmount", CDbl(CDec(drSMOQLSyncTrans("AmountDepositGSTAmount"))))
                    ' GenerateScript only appends the command text to the script. Nothing is sent
                    ' to the server until the whole document is built.
                    sb_InsertMaster.AppendLine(.GenerateScript(.SQL))
                End With


                '*********************** INSERT i-Center Detail Sales ***********************

                Dim SMSOQLTransSelect_Item As New SmartCommand("Exec pfSyncSQLPostDepositAcCsdDepositAsDetailSelect @DocumentNo#s")
                ' Items are looked up by the header's document number, so a header with no items
                ' uploads without item rows.
                SMSOQLTransSelect_Item.SetParameter("DocumentNo", drSMOQLSyncTrans("DocumentNo").ToString)
                Dim dtSMOQLTransSelect_Item As DataTable = SMSOQLTransSelect_Item.ExecuteDataTable(eRscMaster)

                For Each drSMOQLTransSelect_Item As DataRow In dtSMOQLTransSelect_Item.Rows

                    Dim SMSOQLTransInsert_Item As New SmartCommand("Exec pfICenterSyncAcCSDDepositiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @StockID#s, @Qty#n, @Cost#n, @Price#n, @Discount#n, @Notes#s, @Account#s, @Department#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Discount1#n, @Discount2#n, @CalTax#n, @Mechanic1#s, @Commission1#n, @Mechanic2#s, @Commission2#n, @UOM#s, @BaseUom#s, @Operator#s, @Conversion_Rate#n, @UomQty#n, @MatchType#s, @MatchDocument#s, @Item#n, @JobNo#s, @FOC#s, @StkPoint1#n, @StkPoint2#n, @StkPoint3#n, @StkPointMethod#s, @IsWeight#s, @MixID#s, @BatchNo#s, @ExpiryDate#d, @IsPwp#s, @IsFreeOne#s, @MinPriceLogin#s, @PriceCommissionRate#n, @TradeIn#s, @RefNo#s, @Brand#s, @ItemCardComm#n, @OriginalCost#n, @ISBN#s, @StkCurrency#s, @StkRate#n, @ForeignPrice#n, @GWeight#n, @ItemAmount#n, @ItemTotal#n, @NegativeQtyLogin#s, @RHeight#n, @RWidth#n, @RPrice#n, @RSquare#s, @StkPoint4#n, @StkPoints#n, @StkPointAmt#n, @IsWeightItem#s, @IsVoid#s, @Package#s, @PackageItemNo#n, @DiscountLogin#s, @RecNo#n, @FirstCost#n, @RowNo#n, @MinimumPrice#n, @PromoType#s, @SmCode#s, @IsMemDisc#s, @BonusRate#n, @fGSTAmt#n, @sIsGSTCom#s, @ChgPriceLogin#s, @MaxDiscPercD#n, @SuperDiscount#n, @SuperDiscountPerc#n, @fLocalGSTAmt#n, @MaxDiscD#n, @GSTAccD#s, @GSTRateD#n, @GSTDeptD#s, @PriceInput#n, @PriceWGST#n, @PriceWOGST#n, @DiscWGST#n, @DiscWOGST#n, @ItemTotalWGST#n, @IsZeroPriceTradeIn#s, @IsSerialNoFrTradeIn#s, @sIsGSTItem#s, @AcGstTaxCode#s, @IsGSTTaxExc#s")
                    With SMSOQLTransInsert_Item
                        ' The document number comes from the header row, not the item row, so
                        ' every item is filed under the header being uploaded.
                        .SetParameter("DocumentNo", drSMOQLSyncTrans("DocumentNo").ToString)
                        .SetParameter("ItemNo", CDbl(CDec(drSMOQLTransSelect_Item("ItemNo"))))
                        .SetParameter("StockID", drSMOQLTransSelect_Item("StockID").ToString)
                        .SetParameter("Qty", CDbl(CDec(drSMOQLTransSelect_Item("Qty"))))
                        .SetParameter("Cost", CDbl(CDec(drSMOQLTransSelect_Item("Cost"))))
                        .SetParameter("Price", CDbl(CDec(drSMOQLTransSelect_Item("Price"))))
                        .SetParameter("Discount", CDbl(CDec(drSMOQLTransSelect_Item("Discount"))))
                        .SetParameter("Notes", drSMOQLTransSelect_Item("Notes").ToString)
                        .SetParameter("Account", drSMOQLTransSelect_Item("Account").ToString)
                        .SetParameter("Department", drSMOQLTransSelect_Item("Department").ToString)
                        .SetParameter("CreateBy", drSMOQLTransSelect_Item("CreateBy").ToString)
                        .SetParameter("CreateDate", CDate(drSMOQLTransSelect_Item("CreateDate")))
                        .SetParameter("EditBy", drSMOQLTransSelect_Item("EditBy").ToString)
                        .SetParameter("EditDate", CDate(drSMOQLTransSelect_Item("EditDate")))
                        .SetParameter("Discount1", CDbl(CDec(drSMOQLTransSelect_Item("Discount1"))))
                        .SetParameter("Discount2", CDbl(CDec(drSMOQLTransSelect_Item("Discount2"))))
                        .SetParameter("CalTax", CDbl(CDec(drSMOQLTransSelect_Item("CalTax"))))
                        .SetParameter("Mechanic1", drSMOQLTransSelect_Item("Mechanic1").ToString)
                        .SetParameter("Commission1", CDbl(CDec(drSMOQLTransSelect_Item("Commission1"))))
                        .SetParameter("Mechanic2", drSMOQLTransSelect_Item("Mechanic2").ToString)
                        .SetParameter("Commission2", CDbl(CDec(drSMOQLTransSelect_Item("Commission2"))))
                        .SetParameter("UOM", drSMOQLTransSelect_Item("UOM").ToString)
                        .SetParameter("BaseUom", drSMOQLTransSelect_Item("BaseUom").ToString)
                        .SetParameter("Operator", drSMOQLTransSelect_Item("Operator").ToString)
                        .SetParameter("Conversion_Rate", CDbl(CDec(drSMOQLTransSelect_Item("Conversion_Rate"))))
                        .SetParameter("UomQty", CDbl(CDec(drSMOQLTransSelect_Item("UomQty"))))
                        .SetParameter("MatchType", drSMOQLTransSelect_Item("MatchType").ToString)
                        .SetParameter("MatchDocument", drSMOQLTransSelect_Item("MatchDocument").ToString)
                        .SetParameter("Item", CDbl(CDec(drSMOQLTransSelect_Item("Item"))))
                        .SetParameter("JobNo", drSMOQLTransSelect_Item("JobNo").ToString)
                        .SetParameter("FOC", drSMOQLTransSelect_Item("FOC").ToString)
                        .SetParameter("StkPoint1", CDbl(CDec(drSMOQLTransSelect_Item("StkPoint1"))))
                        .SetParameter("StkPoint2", CDbl(CDec(drSMOQLTransSelect_Item("StkPoint2"))))
                        .SetParameter("StkPoint3", CDbl(CDec(drSMOQLTransSelect_Item("StkPoint3"))))
                        .SetParameter("StkPointMethod", drSMOQLTransSelect_Item("StkPointMethod").ToString)
                        .SetParameter("IsWeight", drSMOQLTransSelect_Item("IsWeight").ToString)
                        .SetParameter("MixID", drSMOQLTransSelect_Item("MixID").ToString)
                        .SetParameter("BatchNo", drSMOQLTransSelect_Item("BatchNo").ToString)
                        .SetParameter("ExpiryDate", CDate(drSMOQLTransSelect_Item("ExpiryDate")))
                        .SetParameter("IsPwp", drSMOQLTransSelect_Item("IsPwp").ToString)
                        .SetParameter("IsFreeOne", drSMOQLTransSelect_Item("IsFreeOne").ToString)
                        .SetParameter("MinPriceLogin", drSMOQLTransSelect_Item("MinPriceLogin").ToString)
                        .SetParameter("PriceCommissionRate", CDbl(CDec(drSMOQLTransSelect_Item("PriceCommissionRate"))))
                        .SetParameter("TradeIn", drSMOQLTransSelect_Item("TradeIn").ToString)
                        .SetParameter("RefNo", drSMOQLTransSelect_Item("RefNo").ToString)
                        .SetParameter("Brand", drSMOQLTransSelect_Item("Brand").ToString)
                        .SetParameter("ItemCardComm", CDbl(CDec(drSMOQLTransSelect_Item("ItemCardComm"))))
                        .SetParameter("OriginalCost", CDbl(CDec(drSMOQLTransSelect_Item("OriginalCost"))))
                        .SetParameter("ISBN", drSMOQLTransSelect_Item("ISBN").ToString)
                        .SetParameter("StkCurrency", drSMOQLTransSelect_Item("StkCurrency").ToString)
                        .SetParameter("StkRate", CDbl(CDec(drSMOQLTransSelect_Item("StkRate"))))
                        .SetParameter("ForeignPrice", CDbl(CDec(drSMOQLTransSelect_Item("ForeignPrice"))))
                        .SetParameter("GWeight", CDbl(CDec(drSMOQLTransSelect_Item("GWeight"))))
                        .SetParameter("ItemAmount", CDbl(CDec(drSMOQLTransSelect_Item("ItemAmount"))))
                        .SetParameter("ItemTotal", CDbl(CDec(drSMOQLTransSelect_Item("ItemTotal"))))
                        .SetParameter("NegativeQtyLogin", drSMOQLTransSelect_Item("NegativeQtyLogin").ToString)
                        .SetParameter("RHeight", CDbl(CDec(drSMOQLTransSelect_Item("RHeight"))))
                        .SetParameter("RWidth", CDbl(CDec(drSMOQLTransSelect_Item("RWidth"))))
                        .SetParameter("RPrice", CDbl(CDec(drSMOQLTransSelect_Item("RPrice"))))
                        .SetParameter("RSquare", drSMOQLTransSelect_Item("RSquare").ToString)
                        .SetParameter("StkPoint4", CDbl(CDec(drSMOQLTransSelect_Item("StkPoint4"))))
                        .SetParameter("StkPoints", CDbl(CDec(drSMOQLTransSelect_Item("StkPoints"))))
                        .SetParameter("StkPointAmt", CDbl(CDec(drSMOQLTransSelect_Item("StkPointAmt"))))
                        .SetParameter("IsWeightItem", drSMOQLTransSelect_Item("IsWeightItem").ToString)
                        .SetParameter("IsVoid", drSMOQLTransSelect_Item("IsVoid").ToString)
                        .SetParameter("Package", drSMOQLTransSelect_Item("Package").ToString)
                        .SetParameter("PackageItemNo", CDbl(CDec(drSMOQLTransSelect_Item("PackageItemNo"))))
                        .SetParameter("DiscountLogin", drSMOQLTransSelect_Item("DiscountLogin").ToString)
                        ' A null RecNo reads as an empty string, so the item number is used in its
                        ' place. For example, a null RecNo on ItemNo 3 is sent as "3".
                        If drSMOQLTransSelect_Item("RecNo").ToString = String.Empty Then
                            .SetParameter("RecNo", drSMOQLTransSelect_Item("ItemNo").ToString)
                        Else
                            .SetParameter("RecNo", drSMOQLTransSelect_Item("RecNo").ToString)
                        End If
                        .SetParameter("FirstCost", CDbl(CDec(drSMOQLTransSelect_Item("FirstCost"))))
                        .SetParameter("RowNo", CDbl(CDec(drSMOQLTransSelect_Item("RowNo"))))
                        .SetParameter("MinimumPrice", CDbl(CDec(drSMOQLTransSelect_Item("MinimumPrice"))))
                        .SetParameter("PromoType", drSMOQLTransSelect_Item("PromoType").ToString)
                        .SetParameter("SmCode", drSMOQLTransSelect_Item("SmCode").ToString)
                        .SetParameter("IsMemDisc", drSMOQLTransSelect_Item("IsMemDisc").ToString)
                        .SetParameter("BonusRate", CDbl(CDec(drSMOQLTransSelect_Item("BonusRate"))))
                        .SetParameter("fGSTAmt", CDbl(CDec(drSMOQLTransSelect_Item("fGSTAmt"))))
                        .SetParameter("sIsGSTCom", drSMOQLTransSelect_Item("sIsGSTCom").ToString)
                        .SetParameter("ChgPriceLogin", drSMOQLTransSelect_Item("ChgPriceLogin").ToString)
                        .SetParameter("MaxDiscPercD", CDbl(CDec(drSMOQLTransSelect_Item("MaxDiscPercD"))))
                        .SetParameter("SuperDiscount", CDbl(CDec(drSMOQLTransSelect_Item("SuperDiscount"))))
                        .SetParameter("SuperDiscountPerc", CDbl(CDec(drSMOQLTransSelect_Item("SuperDiscountPerc"))))
                        .SetParameter("fLocalGSTAmt", CDbl(CDec(drSMOQLTransSelect_Item("fLocalGSTAmt"))))
                        .SetParameter("MaxDiscD", CDbl(CDec(drSMOQLTransSelect_Item("MaxDiscD"))))
                        .SetParameter("GSTAccD", drSMOQLTransSelect_Item("GSTAccD").ToString)
                        .SetParameter("GSTRateD", CDbl(CDec(drSMOQLTransSelect_Item("GSTRateD"))))
                        .SetParameter("GSTDeptD", drSMOQLTransSelect_Item("GSTDeptD").ToString)
                        .SetParameter("PriceInput", CDbl(CDec(drSMOQLTransSelect_Item("PriceInput"))))
                        .SetParameter("PriceWGST", CDbl(CDec(drSMOQLTransSelect_Item("PriceWGST"))))
                        .SetParameter("PriceWOGST", CDbl(CDec(drSMOQLTransSelect_Item("PriceWOGST"))))
                        .SetParameter("DiscWGST", CDbl(CDec(drSMOQLTransSelect_Item("DiscWGST"))))
                        .SetParameter("DiscWOGST", CDbl(CDec(drSMOQLTransSelect_Item("DiscWOGST"))))
                        .SetParameter("ItemTotalWGST", CDbl(CDec(drSMOQLTransSelect_Item("ItemTotalWGST"))))
                        .SetParameter("IsZeroPriceTradeIn", drSMOQLTransSelect_Item("IsZeroPriceTradeIn").ToString)
                        .SetParameter("IsSerialNoFrTradeIn", drSMOQLTransSelect_Item("IsSerialNoFrTradeIn").ToString)
                        .SetParameter("sIsGSTItem", drSMOQLTransSelect_Item("sIsGSTItem").ToString)
                        .SetParameter("AcGstTaxCode", drSMOQLTransSelect_Item("AcGstTaxCode").ToString)
                        .SetParameter("IsGSTTaxExc", drSMOQLTransSelect_Item("IsGSTTaxExc").ToString)
                        ' Each item insert joins the same script as its header, inside the same
                        ' transaction.
                        sb_InsertMaster.AppendLine(.GenerateScript(.SQL))
                    End With
                Next

                '*********************** INSERT i-Center Payment Sales ***********************

                Dim SMSOQLTrans_Payment As New SmartCommand("Exec pfSyncSQLPostDepositAcCsmPaymentDepositAsDetailSelect @DocumentNo#s")
                ' Payments are looked up by the header's document number. A document with no
                ' payment rows still gets its header and items uploaded.
                SMSOQLTrans_Payment.SetParameter("DocumentNo", drSMOQLSyncTrans("DocumentNo").ToString)
                Dim dtSMOQLTrans_Payment As DataTable = SMSOQLTrans_Payment.ExecuteDataTable(eRscMaster)

                For Each drSMOQLTrans_Payment As DataRow In dtSMOQLTrans_Payment.Rows

                    Dim SMSOQLTrans_InsertPayment As New SmartCommand("Exec pfICenterSyncAcCSMPaymentDepositiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @AcPaymentCode#s, @Amount#n, @CardNo#s, @ApprovalCode#s, @BankCharges#n, @BankName#s, @CardName#s, @PaymentType#s, @GLCode#s, @DepositNo#s, @DepositDate#d, @DepositTime#t, @CreateBy#s ")
                    With SMSOQLTrans_InsertPayment
                        ' Unlike the items, the payment's document number is read from the payment
                        ' row itself.
                        .SetParameter("DocumentNo", drSMOQLTrans_Payment("DocumentNo").ToString)
                        .SetParameter("ItemNo", drSMOQLTrans_Payment("ItemNo").ToString)
                        .SetParameter("AcPaymentCode", drSMOQLTrans_Payment("AcPaymentCode").ToString)
                        ' The value goes through ToString before CDec, so a null amount becomes an
                        ' empty string. CDec("") throws InvalidCastException, which this method
                        ' does not catch.
                        .SetParameter("Amount", CDbl(CDec(drSMOQLTrans_Payment("Amount").ToString)))
                        .SetParameter("CardNo", drSMOQLTrans_Payment("CardNo").ToString)
                        .SetParameter("ApprovalCode", drSMOQLTrans_Payment("ApprovalCode").ToString)
                        .SetParameter("BankCharges", CDbl(CDec(drSMOQLTrans_Payment("BankCharges").ToString)))
                        .SetParameter("BankName", drSMOQLTrans_Payment("BankName").ToString)
                        .SetParameter("CardName", drSMOQLTrans_Payment("CardName").ToString)
                        .SetParameter("PaymentType", drSMOQLTrans_Payment("PaymentType").ToString)
                        .SetParameter("GLCode", drSMOQLTrans_Payment("GLCode").ToString)
                        .SetParameter("DepositNo", drSMOQLTrans_Payment("DepositNo").ToString)
                        .SetParameter("DepositDate", CDate(drSMOQLTrans_Payment("DepositDate")))
                        .SetParameter("DepositTime", CDate(drSMOQLTrans_Payment("DepositTime")))
                        .SetParameter("CreateBy", drSMOQLTrans_Payment("CreateBy").ToString)
                        ' Payment inserts follow the items in the same script, so they commit or
                        ' roll back with the header.
                        sb_InsertMaster.AppendLine(.GenerateScript(.SQL))
                    End With
                Next
                '*********************** CONFIRM AcCsm Deposit ***********************

                Dim SMSOQLTransConfirmUpdate As New SmartCommand("Exec pfSyncSQLPostDepositAcCsmDepositConfirm @DocumentNo#s, @RefNo#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n")
                With SMSOQLTransConfirmUpdate
                    .SetParameter("DocumentNo", drSMOQLSyncTrans("DocumentNo").ToString)
                    ' The reference number is set to the document number itself.
                    .SetParameter("RefNo", drSMOQLSyncTrans("DocumentNo").ToString)
                    ' Confirmation is stamped with the fixed user "i-Center" and this machine's
                    ' local time.
                    .SetParameter("CreateBy", "i-Center")
                    .SetParameter("CreateDate", Now)
                    .SetParameter("EditBy", "i-Center")
                    .SetParameter("EditDate", Now)
                    ' Stamp is always sent as 0.
                    .SetParameter("Stamp", 0)
                    ' The confirm text is collected separately and is not part of the insert
                    ' transaction.
                    sb_UpdateMaster.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            ' This is paired with the BEGIN TRAN above through the same row-count test, so the
            ' script opens and commits a transaction together or contains neither.
            If dtSMOQLSyncTrans.Rows.Count > 0 Then
                sb_InsertMaster.AppendLine("COMMIT")
            End If

            ' This flag is set by an error recorded while this document was read, by an exception
            ' or by errors that ExecuteNonQuery reports through its returned list. A read error
            ' stops the insert, and any of them stops the confirm step below.
            Dim bHaveError As Boolean = eRscMaster.Count > intErrStart

            Try
                Using Cmd As New SqlClient.SqlCommand With {.CommandType = CommandType.Text}
                    With Cmd
                        .CommandText = sb_InsertMaster.ToString
                        ' CommandTimeout is in seconds. 60000 seconds is about 16.7 hours, which
                        ' leaves room for a large document script.
                        .CommandTimeout = 60000
                        If Not bHaveError Then
                            Dim myErr As SmartAccErrMsgList = SmartSQLClient.Instance().ExecuteNonQuery(Cmd)
                            If myErr.Count > 0 Then
                                bHaveError = True
                                eRscMaster.Add(myErr.Text)
                            End If
                        End If
                    End With
                End Using
            Catch ex As Exception
                bHaveError = True
                ' The document's insert failed here, so its confirm step is skipped.
                eRscMaster.Add("Unable to insert record to SmartSQL." & vbNewLine & ex.ToString)
            End Try


            ' The confirm step runs only when the insert did not fail. A failure on one document
            ' is recorded and the loop moves on to the next document.
            If Not bHaveError Then
                Try
                    ' The confirm script runs as its own command, not inside the insert
                    ' transaction.
                    Dim SMSOQLTransUpdate As New SmartCommand(sb_UpdateMaster.ToString)
                    SMSOQLTransUpdate.ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    ' A failed confirm leaves the document uploaded but not confirmed.
                    eRscMaster.Add("Unable to insert record to AcCsmConfirm." & vbNewLine & ex.ToString)
                End Try
            End If
        Next

    End Sub

End Class
