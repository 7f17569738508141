' Moves deposit documents awaiting confirmation into the server through stored procedures, then
' runs a final upload procedure. SynchronizeData fixes the posting mode, calls
' DoAutoPostingInDetail and then executes PfPostICenterDepositUpload. DoAutoPostingInDetail stops
' before posting anything if the payment-code check returns rows. Otherwise, for each pending
' document it reads the header, item and payment rows and turns them into insert scripts sent as
' one transaction. It then runs a separate confirm call for that document only when no error was
' recorded for it. Failures are reported by appending to the shared eRscMaster list, and a count
' of that list taken per document decides whether the later steps for that document run.
Imports System.Data.SqlClient
Imports SmartAccLibrary
Imports SmartAccLibrary.TaskLib
Imports DevExpress.XtraEditors
Imports system.Math
Imports System.Text

Partial Public Class SyncDepositSales
    Inherits SmartSync

    ''' <summary>
    ''' Posting action choices held in FPostingAction; DoInitSettings sets AUTO at the start of
    ''' every SynchronizeData call.
    ''' </summary>
    Private Enum enumSmartSQLPostingAction
        AUTO = 1
        MANUAL = 2
    End Enum
    ''' <summary>
    ''' Assigned in DoInitSettings before any posting work starts, so it holds AUTO for the whole
    ''' run.
    ''' </summary>
    Private FPostingAction As enumSmartSQLPostingAction

    ''' <summary>
    ''' Posting method choices held in FPostingMethod; DoInitSettings picks DETAIL, which matches
    ''' the per-document detail posting done in DoAutoPostingInDetail.
    ''' </summary>
    Private Enum enumSmartSQLPostingMethod
        SUMMARY = 1
        DETAIL = 2
    End Enum
    ''' <summary>
    ''' Assigned in DoInitSettings alongside FPostingAction and always DETAIL after that call.
    ''' </summary>
    Private FPostingMethod As enumSmartSQLPostingMethod

    ''' <summary>
    ''' Only stores the flag on the inherited IsFreshDownloadAll property; nothing is read from the
    ''' database until SynchronizeData is called.
    ''' </summary>
    Public Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub

    ''' <summary>
    ''' Entry point for one run. Errors from every step are appended to eRscMaster rather than
    ''' thrown, so the caller inspects that list afterwards. The progress bar is driven by
    ''' DoAutoPostingInDetail, one step per pending document.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, _
                               ByRef eRscMaster As SmartAccErrMsgList)

        ' Runs first so both posting fields hold their fixed values before any document is
        ' processed.
        DoInitSettings(eRscMaster)

        ' Nothing between this call and the upload below checks eRscMaster. The upload procedure
        ' therefore still runs when posting recorded errors or stopped early on the payment-code
        ' check. An exception thrown inside the document loop is not caught in that method or
        ' here, so it ends the whole call before the upload.
        DoAutoPostingInDetail(pbarMaster, eRscMaster)

        ' Any exception from creating or running the upload command is caught below and turned
        ' into a list entry, so SynchronizeData itself returns normally.
        Try
            ' The Using block disposes the SqlCommand once it has been handed to SmartSQLClient.
            ' Only the text and timeout are set here, and the instance returned by
            ' SmartSQLClient.Instance() is what executes it.
            Using Cmd As New SqlCommand With {.CommandType = CommandType.Text}
                ' Runs after all documents of this run have been inserted and confirmed. Any
                ' documents posted by DoAutoPostingInDetail are already in place when it starts.
                Cmd.CommandText = "Exec PfPostICenterDepositUpload"
                ' SqlCommand.CommandTimeout is measured in seconds, so 60000 allows the procedure
                ' to run for roughly 16.7 hours before the client gives up.
                Cmd.CommandTimeout = 60000

                ' ExecuteNonQuery reports failures in its returned list instead of throwing them.
                ' The list is merged below.
                Dim myErr As SmartAccErrMsgList = SmartSQLClient.Instance().ExecuteNonQuery(Cmd)

                ' The returned errors are copied as one text entry, so the caller sees them in the
                ' same list as the posting errors.
                If myErr.Count > 0 Then eRscMaster.Add(myErr.Text)
            End Using
        Catch ex As Exception
            ' The exception text, including its stack trace, is added after a fixed heading line.
            eRscMaster.Add("Error on PfPostICenterSalesUpload." & vbNewLine & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Sets fixed values without reading any settings, so every run uses automatic posting by
    ''' detail. The error list parameter is not touched.
    ''' </summary>
    Private Sub DoInitSettings(ByRef eRscMaster As SmartAccErrMsgList)
        ' Fixed to AUTO on every run, overwriting whatever value the field held before.
        FPostingAction = enumSmartSQLPostingAction.AUTO
        FPostingMethod = enumSmartSQLPostingMethod.DETAIL
    End Sub

    ''' <summary>
    ''' Posts each pending deposit document and marks it confirmed. The steps for each document run
    ''' in this order: read the header, items and payments, build one insert batch wrapped in a
    ''' transaction, run that batch, and run the confirm batch only if nothing failed. A failure on
    ''' one document is recorded and the loop continues with the next.
    ''' </summary>
    Private Sub DoAutoPostingInDetail(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)

        ' Pre-check run once before any document is touched. Each row it returns is a payment code
        ' that the message below reports as missing from the GL payment mapping. It is scoped by
        ' the company ID and the client socket ID, the same pair used for the pending-document
        ' query.
        Dim PaymentCodeChk As New SmartCommand("EXEC pfSyncSQLDepositAcPaymentCodeCheck @AcCompanyID#s,@AcClientSocketSQLID#s")
        PaymentCodeChk.SetParameter("AcCompanyID", GetCompanyID)
        PaymentCodeChk.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        ' Read errors are appended to eRscMaster through the argument, and the check just below
        ' relies on that.
        Dim dtChk As DataTable = PaymentCodeChk.ExecuteDataTable(eRscMaster)

        ' This tests the whole list, not only errors from the check. If the caller passes a list
        ' that already holds one entry, Count is 1 and the method returns here without posting any
        ' document.
        If eRscMaster.Count > 0 Then
            Exit Sub
        End If

        ' A single returned row is enough to block posting for every document in the run. The user
        ' is asked to complete the mapping first, and nothing is written to the server on this
        ' path.
        If dtChk.Rows.Count > 0 Then

            ' The first column of each row is listed on its own line. For example, two rows with
            ' codes A and B produce the heading line, then A, then B, then a blank line, then the
            ' instruction line.
            Dim sb As New StringBuilder
            sb.AppendLine("The following payment code is not set in GL Payment Mapping:")
            For Each r As DataRow In dtChk.Rows
                sb.AppendLine(r(0).ToString)
            Next
            sb.AppendLine("")
            sb.AppendLine("Please complete the setting in i-Center before continue posting.")

            ' The whole message becomes one entry in the error list for the caller to show.
            eRscMaster.AddFmt(sb.ToString)
            ' Leaving here also skips the progress bar reset, so the bar keeps its previous state.
            Exit Sub
        End If
        ' Selects the documents still waiting for confirmation for this company and client socket.
        ' Only each row's DocumentNo is used; the full data for each document is read again inside
        ' the loop.
        Dim cmdDepositToConfirm As New SmartCommand("Exec pfSyncSQLPostDepositAcCsmDepositToConfirmSelect @AcCompanyID#s, @AcClientSocketSQLID#s")
        cmdDepositToConfirm.SetParameter("AcCompanyID", GetCompanyID())
        cmdDepositToConfirm.SetParameter("AcClientSocketSQLID", AcClientSocketID)

        ' The result is stored in the inherited dtServerData table, and that table drives the loop
        ' and the progress bar below.
        dtServerData = cmdDepositToConfirm.ExecuteDataTable(eRscMaster)

        ' The bar is reset for every run that gets past the payment-code check, before its range
        ' is set.
        pbarMaster.Position = 0
        ' One step per pending document. With 4 rows the range is 0 to 4; with 0 rows the loop
        ' body never runs and the bar stays at 0.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        ' Documents are handled one after another on the calling thread. Each one gets its own
        ' pair of script builders and its own error count snapshot.
        For Each drDepositToConfirm As DataRow In dtServerData.Rows
            ' The bar is advanced before the document is processed, so it shows the document
            ' currently being worked on. With 4 documents it reads 1, 2, 3 and then 4, and it
            ' reaches the maximum when the last one starts.
            pbarMaster.Position = (pbarMaster.Position + 1)
            ' Lets the form repaint the progress bar and handle pending window messages between
            ' documents. Without it the UI would not update until the whole loop finished.
            Application.DoEvents()
            ' Snapshot of the error count before this document is processed. If the list holds 3
            ' entries here and one read below adds an error, Count becomes 4, which is greater
            ' than 3, so this document's insert and confirm are skipped while earlier entries are
            ' ignored.
            Dim intErrStart As Integer = eRscMaster.Count

            ' Reads the full header data for one pending document by its number. Every row it
            ' returns is posted, each with its own items, payments and confirm call.
            Dim cmdDepositHeaderSelect As New SmartCommand("Exec pfSyncSQLPostDepositAcCsmDepositAsDetailAutoSelect @DocumentNo#s")
            cmdDepositHeaderSelect.SetParameter("DocumentNo", drDepositToConfirm("DocumentNo").ToString)

            ' Holds the insert script for this document: transaction control lines, the header
            ' insert, every item insert and every payment insert. It is built first and executed
            ' in one call further down.
            Dim sb_InsertMaster As New StringBuilder
            ' Holds only the confirm calls for this document. It is kept apart from the insert
            ' batch so that it runs outside the transaction and only after the inserts succeeded.
            Dim sb_UpdateMaster As New StringBuilder

            ' A read error here is appended to eRscMaster and is later seen through intErrStart,
            ' which blocks this document's insert.
            Dim dtDepositHeader As DataTable = cmdDepositHeaderSelect.ExecuteDataTable(eRscMaster)

            ' The transaction lines are written only when there is at least one header. With no
            ' header rows both builders stay empty, and the COMMIT below is skipped to match.
            If dtDepositHeader.Rows.Count > 0 Then
                ' Suppresses the row-count messages produced by each statement in the batch.
                sb_InsertMaster.AppendLine("SET NOCOUNT ON")
                ' With XACT_ABORT ON, a runtime error in any statement rolls back the whole
                ' transaction and stops the batch. This way a document's header, items and
                ' payments are either all written or none of them are.
                sb_InsertMaster.AppendLine("SET XACT_ABORT ON")
                ' Paired with the COMMIT appended after the header loop, so every insert for this
                ' document is inside one transaction.
                sb_InsertMaster.AppendLine("BEGIN TRAN")
            End If
            

            ' For each header row, the script is appended in this order: header insert, then its
            ' item inserts, then its payment inserts. Its confirm call goes into the separate
            ' update builder. Column values are read and converted while this text is built,
            ' before anything runs on the server.
            For Each drDepositHeader As DataRow In dtDepositHeader.Rows

                '*********************** INSERT i-Center Master Sales ***********************

                Dim cmdInsertDepositHeader As New SmartCommand("Exec pfICenterSyncAcCSMDepositiCenterUploadInsert @DocumentNo#s, @CardID#s, @DocumentDate#d, @SalesPerson#s, @Area#s, @ShipVia#s, @ShipAttention#s, @ShipAddress1#s, @ShipAddress2#s, @ShipAddress3#s, @ShipAddress4#s, @ShipTel1#s, @ShipTel2#s, @Amount#n, @Discount#n, @Tax#n, @Remark#s, @JobNo#s, @ControlAccount#s, @ControlDepartment#s, @DiscountAccount#s, @DiscountDepartment#s, @TaxAccount#s, @TaxDepartment#s, @TrxDate#d, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Counter#s, @Mirror_Front#s, @Mirror_Side1#s, @Mirror_Side2#s, @Mirror_Side3#s, @Mirror_Back#s, @Mirror_7Half#s, @Mirror_Other#s, @Install_Front_By#s, @Install_Side1_By#s, @Install_Side2_By#s, @Install_Side3_By#s, @Install_Back_By#s, @Install_7Half_By#s, @Install_Other_By#s, @Mechanic#s, @NewMileage#n, @LastMileage#n, @SalesOrder#s, @Package#s, @Card#n, @CardAccount#s, @BankCharges#n, @BankChargesAcc#s, @Cash#n, @Other#n, @OtherAccount#s, @DepositDate#d, @ReceiptNo#s, @Deposit#n, @CashDepartment#s, @CashRemark#s, @CardDepartment#s, @CardRemark#s, @OtherDepartment#s, @OtherRemark#s, @BankChargesDept#s, @BankChargesRemark#s, @ServiceID#s, @ServiceDesc#s, @TableNo#s, @POSCash#n, @Terminal#s, @Cashier#s, @TotalQty#n, @IsHold#s, @Tax1#n, @Tax1Account#s, @Tax1Department#s, @BankChargesType#s, @ReceiptType#s, @AllowPoint#s, @Point1#n, @Point2#n, @Point3#n, @PointMethod#s, @CollectionDate#d, @Points#n, @PointAmount#n, @Currency#s, @ExchangeRate#n, @IsPOS#s, @ExcludeDiscount#s, @Void#s, @CreditTermLogin#s, @ControlComm#n, @CardComm#n, @OtherComm#n, @Change#n, @OtherBalAcc#s, @OtherBalDept#s, @VatDate#d, @VatTrxDate#d, @IsEnableVat#s, @IsVatInclude#s, @VatType#s, @VatRate#n, @ApprovalCode#s, @CardType#s, @SupervisorLogin#s, @DocumentTime#d, @CardNo#s, @OtherBalance#n, @Point4#n, @VoidLogin#s, @DiscountLogin#s, @HandPhone#s, @VoucherAccount#s, @VoucherDepartment#s, @Voucher#n, @VoucherRemark#s, @CouponAccount#s, @CouponDepartment#s, @Coupon#n, @CouponRemark#s, @IsMemDay#s, @IsMemBonus#s, @sAllowGST#s, @fGSTAmt#n, @fGSTRate#n, @GSTAcc#s, @GSTDept#s, @DeleteLogin#s, @fLocalGSTAmt#n, @IsOnlineVOC#s, @IsRoundCents#s, @RoundAmt#n, @RoundDept#s, @RoundAcc#s, @RefundReceiptNo#s, @IsGstReg#s, @IsGstPrice#s, @CentsAdj#n, @LocalCentsAdj#n, @fGstAdj#n, @fLocalGstAdj#n, @IsIntegrate#s, @DepositNo#s, @IsCheque#s, @IsExportCSV#s, @fGSTAmtExc#n, @fLocalGSTAmtExc#n, @IsImpExp#s, @IsCapGoods#s, @Tax1fGSTAmt#n, @Tax1WGST#n, @Tax1WOGST#n, @IsTax1CompoundTax#s, @Tax1AcGstTaxCode#s, @DocumentStatus#s, @RefNo#s, @DepositCollectionDate#t, @IsDepositVoid#s, @DepositRemark#s, @IsDepositRefund#s, @AmountDepositGSTAmount#n")
                ' Each column of the header row is bound to the placeholder of the same name. Text
                ' columns go through ToString, which turns a DBNull into an empty string, so null
                ' text columns are passed as empty strings.
                With cmdInsertDepositHeader
                    .SetParameter("DocumentNo", drDepositHeader("DocumentNo").ToString)
                    .SetParameter("CardID", drDepositHeader("CardID").ToString)
                    ' CDate throws on DBNull and on text that is not a date. Every date column
                    ' used here must hold a value, or the exception leaves this method, because
                    ' the loop is not wrapped in a Try.
                    .SetParameter("DocumentDate", CDate(drDepositHeader("DocumentDate")))
                    .SetParameter("SalesPerson", drDepositHeader("SalesPerson").ToString)
                    .SetParameter("Area", drDepositHeader("Area").ToString)
                    .SetParameter("ShipVia", drDepositHeader("ShipVia").ToString)
                    .SetParameter("ShipAttention", drDepositHeader("ShipAttention").ToString)
                    .SetParameter("ShipAddress1", drDepositHeader("ShipAddress1").ToString)
                    .SetParameter("ShipAddress2", drDepositHeader("ShipAddress2").ToString)
                    .SetParameter("ShipAddress3", drDepositHeader("ShipAddress3").ToString)
                    .SetParameter("ShipAddress4", drDepositHeader("ShipAddress4").ToString)
                    .SetParameter("ShipTel1", drDepositHeader("ShipTel1").ToString)
                    .SetParameter("ShipTel2", drDepositHeader("ShipTel2").ToString)
                    ' Money and quantity values are converted to Decimal and then to Double. A
                    ' stored 12.50 becomes 12.5. A DBNull makes CDec throw, so each numeric column
                    ' must hold a value.
                    .SetParameter("Amount", CDbl(CDec(drDepositHeader("Amount"))))
                    .SetParameter("Discount", CDbl(CDec(drDepositHeader("Discount"))))
                    .SetParameter("Tax", CDbl(CDec(drDepositHeader("Tax"))))
                    .SetParameter("Remark", drDepositHeader("Remark").ToString)
                    .SetParameter("JobNo", drDepositHeader("JobNo").ToString)
                    .SetParameter("ControlAccount", drDepositHeader("ControlAccount").ToString)
                    .SetParameter("ControlDepartment", drDepositHeader("ControlDepartment").ToString)
                    .SetParameter("DiscountAccount", drDepositHeader("DiscountAccount").ToString)
                    .SetParameter("DiscountDepartment", drDepositHeader("DiscountDepartment").ToString)
                    .SetParameter("TaxAccount", drDepositHeader("TaxAccount").ToString)
                    .SetParameter("TaxDepartment", drDepositHeader("TaxDepartment").ToString)
                    .SetParameter("TrxDate", CDate(drDepositHeader("TrxDate")))
                    .SetParameter("CreateBy", drDepositHeader("CreateBy").ToString)
                    .SetParameter("CreateDate", CDate(drDepositHeader("CreateDate")))
                    .SetParameter("EditBy", drDepositHeader("EditBy").ToString)
                    .SetParameter("EditDate", CDate(drDepositHeader("EditDate")))
                    .SetParameter("Counter", drDepositHeader("Counter").ToString)
                    .SetParameter("Mirror_Front", drDepositHeader("Mirror_Front").ToString)
                    .SetParameter("Mirror_Side1", drDepositHeader("Mirror_Side1").ToString)
                    .SetParameter("Mirror_Side2", drDepositHeader("Mirror_Side2").ToString)
                    .SetParameter("Mirror_Side3", drDepositHeader("Mirror_Side3").ToString)
                    .SetParameter("Mirror_Back", drDepositHeader("Mirror_Back").ToString)
                    .SetParameter("Mirror_7Half", drDepositHeader("Mirror_7Half").ToString)
                    .SetParameter("Mirror_Other", drDepositHeader("Mirror_Other").ToString)
                    .SetParameter("Install_Front_By", drDepositHeader("Install_Front_By").ToString)
                    .SetParameter("Install_Side1_By", drDepositHeader("Install_Side1_By").ToString)
                    .SetParameter("Install_Side2_By", drDepositHeader("Install_Side2_By").ToString)
                    .SetParameter("Install_Side3_By", drDepositHeader("Install_Side3_By").ToString)
                    .SetParameter("Install_Back_By", drDepositHeader("Install_Back_By").ToString)
                    .SetParameter("Install_7Half_By", drDepositHeader("Install_7Half_By").ToString)
                    .SetParameter("Install_Other_By", drDepositHeader("Install_Other_By").ToString)
                    .SetParameter("Mechanic", drDepositHeader("Mechanic").ToString)
                    ' CInt rounds to the nearest integer and sends halves to the even neighbour. A
                    ' stored 1234.5 is passed as 1234, and 1235.5 as 1236.
                    .SetParameter("NewMileage", CInt(drDepositHeader("NewMileage")))
                    .SetParameter("LastMileage", CInt(drDepositHeader("LastMileage")))
                    .SetParameter("SalesOrder", drDepositHeader("SalesOrder").ToString)
                    .SetParameter("Package", drDepositHeader("Package").ToString)
                    .SetParameter("Card", CDbl(CDec(drDepositHeader("Card"))))
                    .SetParameter("CardAccount", drDepositHeader("CardAccount").ToString)
                    .SetParameter("BankCharges", CDbl(CDec(drDepositHeader("BankCharges"))))
                    .SetParameter("BankChargesAcc", drDepositHeader("BankChargesAcc").ToString)
                    .SetParameter("Cash", CDbl(CDec(drDepositHeader("Cash"))))
                    .SetParameter("Other", CDbl(CDec(drDepositHeader("Other"))))
                    .SetParameter("OtherAccount", drDepositHeader("OtherAccount").ToString)
                    .SetParameter("DepositDate", CDate(drDepositHeader("DepositDate")))
                    .SetParameter("ReceiptNo", drDepositHeader("ReceiptNo").ToString)
                    .SetParameter("Deposit", CDbl(CDec(drDepositHeader("Deposit"))))
                    .SetParameter("CashDepartment", drDepositHeader("CashDepartment").ToString)
                    .SetParameter("CashRemark", drDepositHeader("CashRemark").ToString)
                    .SetParameter("CardDepartment", drDepositHeader("CardDepartment").ToString)
                    .SetParameter("CardRemark", drDepositHeader("CardRemark").ToString)
                    .SetParameter("OtherDepartment", drDepositHeader("OtherDepartment").ToString)
                    .SetParameter("OtherRemark", drDepositHeader("OtherRemark").ToString)
                    .SetParameter("BankChargesDept", drDepositHeader("BankChargesDept").ToString)
                    .SetParameter("BankChargesRemark", drDepositHeader("BankChargesRemark").ToString)
                    .SetParameter("ServiceID", drDepositHeader("ServiceID").ToString)
                    .SetParameter("ServiceDesc", drDepositHeader("ServiceDesc").ToString)
                    .SetParameter("TableNo", drDepositHeader("TableNo").ToString)
                    .SetParameter("POSCash", CDbl(CDec(drDepositHeader("POSCash"))))
                    .SetParameter("Terminal", drDepositHeader("Terminal").ToString)
                    .SetParameter("Cashier", drDepositHeader("Cashier").ToString)
                    .SetParameter("TotalQty", CDbl(CDec(drDepositHeader("TotalQty"))))
                    .SetParameter("IsHold", drDepositHeader("IsHold").ToString)
                    .SetParameter("Tax1", CDbl(CDec(drDepositHeader("Tax1"))))
                    .SetParameter("Tax1Account", drDepositHeader("Tax1Account").ToString)
                    .SetParameter("Tax1Department", drDepositHeader("Tax1Department").ToString)
                    .SetParameter("BankChargesType", drDepositHeader("BankChargesType").ToString)
                    .SetParameter("ReceiptType", drDepositHeader("ReceiptType").ToString)
                    .SetParameter("AllowPoint", drDepositHeader("AllowPoint").ToString)
                    .SetParameter("Point1", CDbl(CDec(drDepositHeader("Point1"))))
                    .SetParameter("Point2", CDbl(CDec(drDepositHeader("Point2"))))
                    .SetParameter("Point3", CDbl(CDec(drDepositHeader("Point3"))))
                    .SetParameter("PointMethod", drDepositHeader("PointMethod").ToString)
                    .SetParameter("CollectionDate", CDate(drDepositHeader("CollectionDate")))
                    .SetParameter("Points", CDbl(CDec(drDepositHeader("Points"))))
                    .SetParameter("PointAmount", CDbl(CDec(drDepositHeader("PointAmount"))))
                    .SetParameter("Currency", drDepositHeader("Currency").ToString)
                    .SetParameter("ExchangeRate", CDbl(CDec(drDepositHeader("ExchangeRate"))))
                    .SetParameter("IsPOS", drDepositHeader("IsPOS").ToString)
                    .SetParameter("ExcludeDiscount", drDepositHeader("ExcludeDiscount").ToString)
                    .SetParameter("Void", drDepositHeader("Void").ToString)
                    .SetParameter("CreditTermLogin", drDepositHeader("CreditTermLogin").ToString)
                    .SetParameter("ControlComm", drDepositHeader("ControlComm").ToString)
                    .SetParameter("CardComm", drDepositHeader("CardComm").ToString)
                    .SetParameter("OtherComm", drDepositHeader("OtherComm").ToString)
                    .SetParameter("Change", CDbl(CDec(drDepositHeader("Change"))))
                    .SetParameter("OtherBalAcc", drDepositHeader("OtherBalAcc").ToString)
                    .SetParameter("OtherBalDept", drDepositHeader("OtherBalDept").ToString)
                    .SetParameter("VatDate", CDate(drDepositHeader("VatDate")))
                    .SetParameter("VatTrxDate", CDate(drDepositHeader("VatTrxDate")))
                    .SetParameter("IsEnableVat", drDepositHeader("IsEnableVat").ToString)
                    .SetParameter("IsVatInclude", drDepositHeader("IsVatInclude").ToString)
                    .SetParameter("VatType", drDepositHeader("VatType").ToString)
                    .SetParameter("VatRate", drDepositHeader("VatRate").ToString)
                    .SetParameter("ApprovalCode", drDepositHeader("ApprovalCode").ToString)
                    .SetParameter("CardType", drDepositHeader("CardType").ToString)
                    .SetParameter("SupervisorLogin", drDepositHeader("SupervisorLogin").ToString)
                    .SetParameter("DocumentTime", CDate(drDepositHeader("DocumentTime")))
                    .SetParameter("CardNo", drDepositHeader("CardNo").ToString)
                    .SetParameter("OtherBalance", CDbl(CDec(drDepositHeader("OtherBalance"))))
                    .SetParameter("Point4", CDbl(CDec(drDepositHeader("Point4"))))
                    .SetParameter("VoidLogin", drDepositHeader("VoidLogin").ToString)
                    .SetParameter("DiscountLogin", drDepositHeader("DiscountLogin").ToString)
                    .SetParameter("HandPhone", drDepositHeader("HandPhone").ToString)
                    .SetParameter("VoucherAccount", drDepositHeader("VoucherAccount").ToString)
                    .SetParameter("VoucherDepartment", drDepositHeader("VoucherDepartment").ToString)
                    .SetParameter("Voucher", CDbl(CDec(drDepositHeader("Voucher"))))
                    .SetParameter("VoucherRemark", drDepositHeader("VoucherRemark").ToString)
                    .SetParameter("CouponAccount", drDepositHeader("CouponAccount").ToString)
                    .SetParameter("CouponDepartment", drDepositHeader("CouponDepartment").ToString)
                    .SetParameter("Coupon", CDbl(CDec(drDepositHeader("Coupon"))))
                    .SetParameter("CouponRemark", drDepositHeader("CouponRemark").ToString)
                    .SetParameter("IsMemDay", drDepositHeader("IsMemDay").ToString)
                    .SetParameter("IsMemBonus", drDepositHeader("IsMemBonus").ToString)
                    .SetParameter("sAllowGST", drDepositHeader("sAllowGST").ToString)
                    .SetParameter("fGSTAmt", CDbl(CDec(drDepositHeader("fGSTAmt"))))
                    .SetParameter("fGSTRate", CDbl(CDec(drDepositHeader("fGSTRate"))))
                    .SetParameter("GSTAcc", drDepositHeader("GSTAcc").ToString)
                    .SetParameter("GSTDept", drDepositHeader("GSTDept").ToString)
                    .SetParameter("DeleteLogin", drDepositHeader("DeleteLogin").ToString)
                    .SetParameter("fLocalGSTAmt", CDbl(CDec(drDepositHeader("fLocalGSTAmt"))))
                    .SetParameter("IsOnlineVOC", drDepositHeader("IsOnlineVOC").ToString)
                    .SetParameter("IsRoundCents", drDepositHeader("IsRoundCents").ToString)
                    .SetParameter("RoundAmt", CDbl(CDec(drDepositHeader("RoundAmt"))))
                    .SetParameter("RoundDept", drDepositHeader("RoundDept").ToString)
                    .SetParameter("RoundAcc", drDepositHeader("RoundAcc").ToString)
                    .SetParameter("RefundReceiptNo", drDepositHeader("RefundReceiptNo").ToString)
                    .SetParameter("IsGstReg", drDepositHeader("IsGstReg").ToString)
                    .SetParameter("IsGstPrice", drDepositHeader("IsGstPrice").ToString)
                    .SetParameter("CentsAdj", CDbl(CDec(drDepositHeader("CentsAdj"))))
                    .SetParameter("LocalCentsAdj", CDbl(CDec(drDepositHeader("LocalCentsAdj"))))
                    .SetParameter("fGstAdj", CDbl(CDec(drDepositHeader("fGstAdj"))))
                    .SetParameter("fLocalGstAdj", CDbl(CDec(drDepositHeader("fLocalGstAdj"))))
                    .SetParameter("IsIntegrate", drDepositHeader("IsIntegrate").ToString)
                    .SetParameter("DepositNo", drDepositHeader("DepositNo").ToString)
                    .SetParameter("IsCheque", drDepositHeader("IsCheque").ToString)
                    .SetParameter("IsExportCSV", drDepositHeader("IsExportCSV").ToString)
                    .SetParameter("fGSTAmtExc", CDbl(CDec(drDepositHeader("fGSTAmtExc"))))
                    .SetParameter("fLocalGSTAmtExc", CDbl(CDec(drDepositHeader("fLocalGSTAmtExc"))))
                    .SetParameter("IsImpExp", drDepositHeader("IsImpExp").ToString)
                    .SetParameter("IsCapGoods", drDepositHeader("IsCapGoods").ToString)
                    .SetParameter("Tax1fGSTAmt", CDbl(CDec(drDepositHeader("Tax1fGSTAmt"))))
                    .SetParameter("Tax1WGST", CDbl(CDec(drDepositHeader("Tax1WGST"))))
                    .SetParameter("Tax1WOGST", CDbl(CDec(drDepositHeader("Tax1WOGST"))))
                    .SetParameter("IsTax1CompoundTax", drDepositHeader("IsTax1CompoundTax").ToString)
                    .SetParameter("Tax1AcGstTaxCode", drDepositHeader("Tax1AcGstTaxCode").ToString)
                    .SetParameter("DocumentStatus", drDepositHeader("DocumentStatus").ToString)
                    .SetParameter("RefNo", drDepositHeader("RefNo").ToString)
                    .SetParameter("DepositCollectionDate", CDate(drDepositHeader("DepositCollectionDate")))
                    .SetParameter("IsDepositVoid", drDepositHeader("IsDepositVoid").ToString)
                    .SetParameter("DepositRemark", drDepositHeader("DepositRemark").ToString)
                    .SetParameter("IsDepositRefund", drDepositHeader("IsDepositRefund").ToString)
                    .SetParameter("AmountDepositGSTAmount", CDbl(CDec(drDepositHeader("AmountDepositGSTAmount"))))
                    ' The command is not run here. The script text produced from its SQL and bound
                    ' values is appended to the insert batch, so it runs later together with the
                    ' rest of this document.
                    sb_InsertMaster.AppendLine(.GenerateScript(.SQL))
                End With


                '*********************** INSERT i-Center Detail Sales ***********************

                Dim cmdDepositItemSelect As New SmartCommand("Exec pfSyncSQLPostDepositAcCsdDepositAsDetailSelect @DocumentNo#s")
                ' Items are looked up by the DocumentNo of the header row being posted, so each
                ' header carries only its own lines.
                cmdDepositItemSelect.SetParameter("DocumentNo", drDepositHeader("DocumentNo").ToString)
                ' An error while reading items is appended to eRscMaster. The loop below then
                ' simply has no item rows to add, and the error count check later stops the insert
                ' for this document.
                Dim dtDepositItem As DataTable = cmdDepositItemSelect.ExecuteDataTable(eRscMaster)

                ' Each item row adds one insert statement after the header insert in the same
                ' batch, and all of them run inside the same transaction.
                For Each drDepositItem As DataRow In dtDepositItem.Rows

                    ' Item insert command with one placeholder per column. The values are bound
                    ' from the item row, except DocumentNo, which comes from the header row.
                    Dim cmdInsertDepositItem As New SmartCommand("Exec pfICenterSyncAcCSDDepositiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @StockID#s, @Qty#n, @Cost#n, @Price#n, @Discount#n, @Notes#s, @Account#s, @Department#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Discount1#n, @Discount2#n, @CalTax#n, @Mechanic1#s, @Commission1#n, @Mechanic2#s, @Commission2#n, @UOM#s, @BaseUom#s, @Operator#s, @Conversion_Rate#n, @UomQty#n, @MatchType#s, @MatchDocument#s, @Item#n, @JobNo#s, @FOC#s, @StkPoint1#n, @StkPoint2#n, @StkPoint3#n, @StkPointMethod#s, @IsWeight#s, @MixID#s, @BatchNo#s, @ExpiryDate#d, @IsPwp#s, @IsFreeOne#s, @MinPriceLogin#s, @PriceCommissionRate#n, @TradeIn#s, @RefNo#s, @Brand#s, @ItemCardComm#n, @OriginalCost#n, @ISBN#s, @StkCurrency#s, @StkRate#n, @ForeignPrice#n, @GWeight#n, @ItemAmount#n, @ItemTotal#n, @NegativeQtyLogin#s, @RHeight#n, @RWidth#n, @RPrice#n, @RSquare#s, @StkPoint4#n, @StkPoints#n, @StkPointAmt#n, @IsWeightItem#s, @IsVoid#s, @Package#s, @PackageItemNo#n, @DiscountLogin#s, @RecNo#n, @FirstCost#n, @RowNo#n, @MinimumPrice#n, @PromoType#s, @SmCode#s, @IsMemDisc#s, @BonusRate#n, @fGSTAmt#n, @sIsGSTCom#s, @ChgPriceLogin#s, @MaxDiscPercD#n, @SuperDiscount#n, @SuperDiscountPerc#n, @fLocalGSTAmt#n, @MaxDiscD#n, @GSTAccD#s, @GSTRateD#n, @GSTDeptD#s, @PriceInput#n, @PriceWGST#n, @PriceWOGST#n, @DiscWGST#n, @DiscWOGST#n, @ItemTotalWGST#n, @IsZeroPriceTradeIn#s, @IsSerialNoFrTradeIn#s, @sIsGSTItem#s, @AcGstTaxCode#s, @IsGSTTaxExc#s")
                    With cmdInsertDepositItem
                        ' Taken from the header row rather than the item row, which ties each item
                        ' insert to the header it follows in the batch.
                        .SetParameter("DocumentNo", drDepositHeader("DocumentNo").ToString)
                        ' Numeric columns on the item row use the same Decimal-then-Double
                        ' conversion as the header, and they have the same rule that the column
                        ' must not be DBNull.
                        .SetParameter("ItemNo", CDbl(CDec(drDepositItem("ItemNo"))))
                        .SetParameter("StockID", drDepositItem("StockID").ToString)
                        .SetParameter("Qty", CDbl(CDec(drDepositItem("Qty"))))
                        .SetParameter("Cost", CDbl(CDec(drDepositItem("Cost"))))
                        .SetParameter("Price", CDbl(CDec(drDepositItem("Price"))))
                        .SetParameter("Discount", CDbl(CDec(drDepositItem("Discount"))))
                        .SetParameter("Notes", drDepositItem("Notes").ToString)
                        .SetParameter("Account", drDepositItem("Account").ToString)
                        .SetParameter("Department", drDepositItem("Department").ToString)
                        .SetParameter("CreateBy", drDepositItem("CreateBy").ToString)
                        .SetParameter("CreateDate", CDate(drDepositItem("CreateDate")))
                        .SetParameter("EditBy", drDepositItem("EditBy").ToString)
                        .SetParameter("EditDate", CDate(drDepositItem("EditDate")))
                        .SetParameter("Discount1", CDbl(CDec(drDepositItem("Discount1"))))
                        .SetParameter("Discount2", CDbl(CDec(drDepositItem("Discount2"))))
                        .SetParameter("CalTax", CDbl(CDec(drDepositItem("CalTax"))))
                        .SetParameter("Mechanic1", drDepositItem("Mechanic1").ToString)
                        .SetParameter("Commission1", CDbl(CDec(drDepositItem("Commission1"))))
                        .SetParameter("Mechanic2", drDepositItem("Mechanic2").ToString)
                        .SetParameter("Commission2", CDbl(CDec(drDepositItem("Commission2"))))
                        .SetParameter("UOM", drDepositItem("UOM").ToString)
                        .SetParameter("BaseUom", drDepositItem("BaseUom").ToString)
                        .SetParameter("Operator", drDepositItem("Operator").ToString)
                        .SetParameter("Conversion_Rate", CDbl(CDec(drDepositItem("Conversion_Rate"))))
                        .SetParameter("UomQty", CDbl(CDec(drDepositItem("UomQty"))))
                        .SetParameter("MatchType", drDepositItem("MatchType").ToString)
                        .SetParameter("MatchDocument", drDepositItem("MatchDocument").ToString)
                        .SetParameter("Item", CDbl(CDec(drDepositItem("Item"))))
                        .SetParameter("JobNo", drDepositItem("JobNo").ToString)
                        .SetParameter("FOC", drDepositItem("FOC").ToString)
                        .SetParameter("StkPoint1", CDbl(CDec(drDepositItem("StkPoint1"))))
                        .SetParameter("StkPoint2", CDbl(CDec(drDepositItem("StkPoint2"))))
                        .SetParameter("StkPoint3", CDbl(CDec(drDepositItem("StkPoint3"))))
                        .SetParameter("StkPointMethod", drDepositItem("StkPointMethod").ToString)
                        .SetParameter("IsWeight", drDepositItem("IsWeight").ToString)
                        .SetParameter("MixID", drDepositItem("MixID").ToString)
                        .SetParameter("BatchNo", drDepositItem("BatchNo").ToString)
                        .SetParameter("ExpiryDate", CDate(drDepositItem("ExpiryDate")))
                        .SetParameter("IsPwp", drDepositItem("IsPwp").ToString)
                        .SetParameter("IsFreeOne", drDepositItem("IsFreeOne").ToString)
                        .SetParameter("MinPriceLogin", drDepositItem("MinPriceLogin").ToString)
                        .SetParameter("PriceCommissionRate", CDbl(CDec(drDepositItem("PriceCommissionRate"))))
                        .SetParameter("TradeIn", drDepositItem("TradeIn").ToString)
                        .SetParameter("RefNo", drDepositItem("RefNo").ToString)
                        .SetParameter("Brand", drDepositItem("Brand").ToString)
                        .SetParameter("ItemCardComm", CDbl(CDec(drDepositItem("ItemCardComm"))))
                        .SetParameter("OriginalCost", CDbl(CDec(drDepositItem("OriginalCost"))))
                        .SetParameter("ISBN", drDepositItem("ISBN").ToString)
                        .SetParameter("StkCurrency", drDepositItem("StkCurrency").ToString)
                        .SetParameter("StkRate", CDbl(CDec(drDepositItem("StkRate"))))
                        .SetParameter("ForeignPrice", CDbl(CDec(drDepositItem("ForeignPrice"))))
                        .SetParameter("GWeight", CDbl(CDec(drDepositItem("GWeight"))))
                        .SetParameter("ItemAmount", CDbl(CDec(drDepositItem("ItemAmount"))))
                        .SetParameter("ItemTotal", CDbl(CDec(drDepositItem("ItemTotal"))))
                        .SetParameter("NegativeQtyLogin", drDepositItem("NegativeQtyLogin").ToString)
                        .SetParameter("RHeight", CDbl(CDec(drDepositItem("RHeight"))))
                        .SetParameter("RWidth", CDbl(CDec(drDepositItem("RWidth"))))
                        .SetParameter("RPrice", CDbl(CDec(drDepositItem("RPrice"))))
                        .SetParameter("RSquare", drDepositItem("RSquare").ToString)
                        .SetParameter("StkPoint4", CDbl(CDec(drDepositItem("StkPoint4"))))
                        .SetParameter("StkPoints", CDbl(CDec(drDepositItem("StkPoints"))))
                        .SetParameter("StkPointAmt", CDbl(CDec(drDepositItem("StkPointAmt"))))
                        .SetParameter("IsWeightItem", drDepositItem("IsWeightItem").ToString)
                        .SetParameter("IsVoid", drDepositItem("IsVoid").ToString)
                        .SetParameter("Package", drDepositItem("Package").ToString)
                        .SetParameter("PackageItemNo", CDbl(CDec(drDepositItem("PackageItemNo"))))
                        .SetParameter("DiscountLogin", drDepositItem("DiscountLogin").ToString)
                        ' An empty RecNo falls back to the item number. A DBNull RecNo renders as
                        ' an empty string, so for an item with ItemNo 3 and no RecNo, the value 3
                        ' is passed as RecNo.
                        If drDepositItem("RecNo").ToString = String.Empty Then
                            .SetParameter("RecNo", drDepositItem("ItemNo").ToString)
                        Else
                            .SetParameter("RecNo", drDepositItem("RecNo").ToString)
                        End If
                        .SetParameter("FirstCost", CDbl(CDec(drDepositItem("FirstCost"))))
                        .SetParameter("RowNo", CDbl(CDec(drDepositItem("RowNo"))))
                        .SetParameter("MinimumPrice", CDbl(CDec(drDepositItem("MinimumPrice"))))
                        .SetParameter("PromoType", drDepositItem("PromoType").ToString)
                        .SetParameter("SmCode", drDepositItem("SmCode").ToString)
                        .SetParameter("IsMemDisc", drDepositItem("IsMemDisc").ToString)
                        .SetParameter("BonusRate", CDbl(CDec(drDepositItem("BonusRate"))))
                        .SetParameter("fGSTAmt", CDbl(CDec(drDepositItem("fGSTAmt"))))
                        .SetParameter("sIsGSTCom", drDepositItem("sIsGSTCom").ToString)
                        .SetParameter("ChgPriceLogin", drDepositItem("ChgPriceLogin").ToString)
                        .SetParameter("MaxDiscPercD", CDbl(CDec(drDepositItem("MaxDiscPercD"))))
                        .SetParameter("SuperDiscount", CDbl(CDec(drDepositItem("SuperDiscount"))))
                        .SetParameter("SuperDiscountPerc", CDbl(CDec(drDepositItem("SuperDiscountPerc"))))
                        .SetParameter("fLocalGSTAmt", CDbl(CDec(drDepositItem("fLocalGSTAmt"))))
                        .SetParameter("MaxDiscD", CDbl(CDec(drDepositItem("MaxDiscD"))))
                        .SetParameter("GSTAccD", drDepositItem("GSTAccD").ToString)
                        .SetParameter("GSTRateD", CDbl(CDec(drDepositItem("GSTRateD"))))
                        .SetParameter("GSTDeptD", drDepositItem("GSTDeptD").ToString)
                        .SetParameter("PriceInput", CDbl(CDec(drDepositItem("PriceInput"))))
                        .SetParameter("PriceWGST", CDbl(CDec(drDepositItem("PriceWGST"))))
                        .SetParameter("PriceWOGST", CDbl(CDec(drDepositItem("PriceWOGST"))))
                        .SetParameter("DiscWGST", CDbl(CDec(drDepositItem("DiscWGST"))))
                        .SetParameter("DiscWOGST", CDbl(CDec(drDepositItem("DiscWOGST"))))
                        .SetParameter("ItemTotalWGST", CDbl(CDec(drDepositItem("ItemTotalWGST"))))
                        .SetParameter("IsZeroPriceTradeIn", drDepositItem("IsZeroPriceTradeIn").ToString)
                        .SetParameter("IsSerialNoFrTradeIn", drDepositItem("IsSerialNoFrTradeIn").ToString)
                        .SetParameter("sIsGSTItem", drDepositItem("sIsGSTItem").ToString)
                        .SetParameter("AcGstTaxCode", drDepositItem("AcGstTaxCode").ToString)
                        .SetParameter("IsGSTTaxExc", drDepositItem("IsGSTTaxExc").ToString)
                        ' Appended to the same insert batch as the header, so every item commits
                        ' or rolls back together with it.
                        sb_InsertMaster.AppendLine(.GenerateScript(.SQL))
                    End With
                Next

                '*********************** INSERT i-Center Payment Sales ***********************

                Dim cmdDepositPaymentSelect As New SmartCommand("Exec pfSyncSQLPostDepositAcCsmPaymentDepositAsDetailSelect @DocumentNo#s")
                ' Payments are selected by the header's DocumentNo, in the same way as the items.
                cmdDepositPaymentSelect.SetParameter("DocumentNo", drDepositHeader("DocumentNo").ToString)
                Dim dtDepositPayment As DataTable = cmdDepositPaymentSelect.ExecuteDataTable(eRscMaster)

                ' Each payment row adds one insert to the batch after all the item inserts of this
                ' header.
                For Each drDepositPayment As DataRow In dtDepositPayment.Rows

                    Dim cmdInsertDepositPayment As New SmartCommand("Exec pfICenterSyncAcCSMPaymentDepositiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @AcPaymentCode#s, @Amount#n, @CardNo#s, @ApprovalCode#s, @BankCharges#n, @BankName#s, @CardName#s, @PaymentType#s, @GLCode#s, @DepositNo#s, @DepositDate#d, @DepositTime#t, @CreateBy#s ")
                    With cmdInsertDepositPayment
                        ' Unlike the item inserts, the document number here is taken from the
                        ' payment row's own column.
                        .SetParameter("DocumentNo", drDepositPayment("DocumentNo").ToString)
                        ' ItemNo is passed as text here, while the item inserts pass their ItemNo
                        ' as a Double.
                        .SetParameter("ItemNo", drDepositPayment("ItemNo").ToString)
                        .SetParameter("AcPaymentCode", drDepositPayment("AcPaymentCode").ToString)
                        ' The value is turned into text first and then parsed by CDec using the
                        ' current culture, so "12.50" becomes 12.5. A DBNull becomes an empty
                        ' string, which CDec cannot parse, so the exception leaves the method.
                        .SetParameter("Amount", CDbl(CDec(drDepositPayment("Amount").ToString)))
                        .SetParameter("CardNo", drDepositPayment("CardNo").ToString)
                        .SetParameter("ApprovalCode", drDepositPayment("ApprovalCode").ToString)
                        .SetParameter("BankCharges", CDbl(CDec(drDepositPayment("BankCharges").ToString)))
                        .SetParameter("BankName", drDepositPayment("BankName").ToString)
                        .SetParameter("CardName", drDepositPayment("CardName").ToString)
                        .SetParameter("PaymentType", drDepositPayment("PaymentType").ToString)
                        .SetParameter("GLCode", drDepositPayment("GLCode").ToString)
                        .SetParameter("DepositNo", drDepositPayment("DepositNo").ToString)
                        ' DepositDate and DepositTime are both read with CDate, and each must hold
                        ' a value for the conversion to succeed.
                        .SetParameter("DepositDate", CDate(drDepositPayment("DepositDate")))
                        .SetParameter("DepositTime", CDate(drDepositPayment("DepositTime")))
                        .SetParameter("CreateBy", drDepositPayment("CreateBy").ToString)
                        ' This is the last statement appended for a header row before its confirm
                        ' call is added to the separate builder.
                        sb_InsertMaster.AppendLine(.GenerateScript(.SQL))
                    End With
                Next
                '*********************** CONFIRM AcCsm Deposit ***********************

                Dim cmdConfirmDeposit As New SmartCommand("Exec pfSyncSQLPostDepositAcCsmDepositConfirm @DocumentNo#s, @RefNo#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n")
                ' Confirm call for the posted document. It is built with the header's values but
                ' kept out of the insert transaction.
                With cmdConfirmDeposit
                    .SetParameter("DocumentNo", drDepositHeader("DocumentNo").ToString)
                    ' The reference number is set to the document number itself, so both
                    ' parameters carry the same value.
                    .SetParameter("RefNo", drDepositHeader("DocumentNo").ToString)
                    ' The create and edit user names are fixed text rather than taken from the
                    ' document row.
                    .SetParameter("CreateBy", "i-Center")
                    ' The create and edit times come from the local clock when the script is
                    ' built, not from the document.
                    .SetParameter("CreateDate", Now)
                    .SetParameter("EditBy", "i-Center")
                    .SetParameter("EditDate", Now)
                    ' Stamp is always 0 for confirm calls from this path.
                    .SetParameter("Stamp", 0)
                    ' Goes into the update builder, so it runs only after the whole insert batch
                    ' for this document has been executed without a recorded error.
                    sb_UpdateMaster.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            ' Closes the transaction opened above under the same condition, so BEGIN TRAN and
            ' COMMIT are always written as a pair.
            If dtDepositHeader.Rows.Count > 0 Then
                ' Reached on the server only if every insert succeeded. Under XACT_ABORT a failing
                ' insert rolls the transaction back and the batch stops before this line.
                sb_InsertMaster.AppendLine("COMMIT")
            End If

            ' This flag is set by an error recorded while this document was read, by an exception
            ' or by errors that ExecuteNonQuery reports through its returned list. A read error
            ' stops the insert, and any of them stops the confirm step below.
            Dim bHaveError As Boolean = eRscMaster.Count > intErrStart

            ' Exceptions from building or sending the insert batch are caught here, so a failure
            ' on one document does not end the loop.
            Try
                ' A fresh command is created for each document and disposed at the end of the
                ' Using block. The whole insert script becomes its text.
                Using Cmd As New SqlClient.SqlCommand With {.CommandType = CommandType.Text}
                    With Cmd
                        ' One round trip carries every statement for this document, including the
                        ' transaction lines.
                        .CommandText = sb_InsertMaster.ToString
                        ' The same 60000-second limit as the final upload, which allows for large
                        ' documents with many item and payment lines.
                        .CommandTimeout = 60000
                        ' The batch is sent only when no error was recorded for this document so
                        ' far. A read error means some rows may be missing from the script, so it
                        ' is not run.
                        If Not bHaveError Then
                            ' Failures come back in the returned list rather than as exceptions,
                            ' and are handled just below.
                            Dim myErr As SmartAccErrMsgList = SmartSQLClient.Instance().ExecuteNonQuery(Cmd)
                            If myErr.Count > 0 Then
                                ' Marking the flag here keeps the confirm step from running for a
                                ' document whose inserts reported an error.
                                bHaveError = True
                                eRscMaster.Add(myErr.Text)
                            End If
                        End If
                    End With
                End Using
            Catch ex As Exception
                ' An exception counts as a failed insert in the same way, so the confirm step is
                ' skipped for this document.
                bHaveError = True
                ' The message carries the exception text and stack trace after a fixed heading,
                ' and the loop moves on to the next document.
                eRscMaster.Add("Unable to insert record to SmartSQL." & vbNewLine & ex.ToString)
            End Try


            ' The confirm step runs only when the insert did not fail. A failure on one document
            ' is recorded and the loop moves on to the next document.
            If Not bHaveError Then
                ' The confirm batch has its own Try, so an error here is recorded and the loop
                ' still continues with the next document.
                Try
                    ' Built from the concatenated confirm calls. A document with two header rows
                    ' sends two Exec lines in this one command.
                    Dim cmdRunDepositConfirm As New SmartCommand(sb_UpdateMaster.ToString)
                    ' This runs after the insert transaction has committed, so a failure here
                    ' leaves the inserted rows in place without the confirm call having completed.
                    ' Its errors are added to eRscMaster through the argument.
                    cmdRunDepositConfirm.ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    ' Exceptions from the confirm batch are recorded with a fixed heading and the
                    ' exception text, and processing moves on to the next pending document.
                    eRscMaster.Add("Unable to insert record to AcCsmConfirm." & vbNewLine & ex.ToString)
                End Try
            End If
        Next

    End Sub

End Class
