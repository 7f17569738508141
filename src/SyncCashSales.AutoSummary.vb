' Posts summarized cash sales into upload tables, one group per document date and location, and
' then marks the source receipts of each group as confirmed. DoAutoPostingInSummary first checks
' that every payment code has a GL mapping, and it stops with a list of the missing codes if any
' are found. It then selects the groups into the class field dtServerData. For each group it
' builds one SQL script of header, detail and payment insert calls wrapped in a transaction, plus
' a separate script of confirm calls. The insert script goes through SmartSQLClient. The confirm
' script runs only if the group added no error and the upload table then holds its last header
' number. Errors from the selects and from both Try blocks are gathered in eRscMaster rather than
' thrown.
Imports RemObjects.SDK
Imports System.Data.SqlClient


Partial Public Class SyncCashSales : Inherits SmartSync

#Region "Cash Sales"

    ''' <summary>
    ''' Runs the whole summary posting for the current company and client socket. eRscMaster is the
    ''' shared error list: the method adds entries to it instead of returning a status, and several
    ''' steps read its Count to decide whether to go on, so the caller must pass a list it can
    ''' inspect afterwards. pbarMaster is reset to zero and then stepped once per date and location
    ''' group.
    ''' </summary>
    Private Sub DoAutoPostingInSummary(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)

        ' A pre-check runs before anything is written. It passes the company ID from GetCompanyID
        ' and the AcClientSocketID of this sync. Each row it returns is treated as a payment code
        ' lacking a GL payment mapping, as the message built below shows.
        Dim cfCmd = New SmartCommand("EXEC pfSyncSQLSalesAutoAcPaymentCodeCheck @AcCompanyID#s,@AcClientSocketSQLID#s")
        cfCmd.SetParameter("AcCompanyID", GetCompanyID)
        cfCmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        Dim dtChkMap As DataTable = cfCmd.ExecuteDataTable(eRscMaster)

        ' A failed pre-check select stops the method at once. dtChkMap is never read, nothing is
        ' selected or posted, and the error stays in eRscMaster for the caller.
        If eRscMaster.Count > 0 Then
            Exit Sub
        End If

        ' Any returned row blocks the whole run, not only the groups that use that code. For
        ' example, two rows with codes A and B produce the heading line, then A and B on their own
        ' lines, a blank line and the closing instruction.
        If dtChkMap.Rows.Count > 0 Then
            Dim strErrMsg As New Text.StringBuilder
            strErrMsg.AppendLine("The following payment code is not set in GL Payment Mapping:")
            For Each drMap As DataRow In dtChkMap.Rows
                ' Only the first column of each row is read, so this depends on the procedure
                ' returning the payment code first.
                strErrMsg.AppendLine(drMap(0).ToString)
            Next
            strErrMsg.AppendLine("")
            strErrMsg.AppendLine("Please complete the setting in i-Center before continue posting.")
            ' The whole message is added as one entry, so eRscMaster.Count rises by exactly one
            ' however many codes are missing.
            eRscMaster.Add(strErrMsg.ToString)
            Exit Sub
        End If

        ' Selects the groups to post, filtered by company and client socket. Each row must carry
        ' DocumentDate and AcLocationID, because those two values are the only link between a
        ' group and the four per-group selects below. The table is kept in the class field
        ' dtServerData rather than a local, so it outlives this call.
        Dim oCmd As New SmartCommand("Exec pfSyncSQLPostSalesAcCsmToConfirmSelectAsSummary @AcCompanyID#s, @AcClientSocketSQLID#s")
        oCmd.SetParameter("AcCompanyID", GetCompanyID)
        oCmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        dtServerData = oCmd.ExecuteDataTable(eRscMaster)

        ' The bar counts groups, not receipts. Position is reset so an earlier run does not leave
        ' it full. For example, 4 groups give positions 1, 2, 3 and 4, and the bar reaches Maximum
        ' as the last group starts.
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count

        For Each dRowSum As DataRow In dtServerData.Rows

            pbarMaster.Position += 1
            ' DoEvents lets the Windows Forms message loop repaint the bar and handle input
            ' between groups while this loop holds the calling thread.
            Application.DoEvents()

            ' The four commands below share the same two filters from the current group row:
            ' DocumentDate as a DateTime and AcLocationID as text. They are only built here and
            ' run later in a fixed order: headers, confirm list, details, payments.
            ' Convert.ToDateTime throws on a DBNull date, and nothing in this method catches that
            ' exception.
            Dim cmdCSM As New SmartCommand("Exec pfSyncSQLPostSalesAcCsmAsSummarySelect @DocumentDate#d, @AcLocationID#s")
            cmdCSM.SetParameter("DocumentDate", Convert.ToDateTime(dRowSum.Item("DocumentDate")))
            cmdCSM.SetParameter("AcLocationID", dRowSum.Item("AcLocationID").ToString)

            ' Selects the detail lines for the same date and location. Their insert calls are
            ' appended after every header call of the group, inside the same transaction wrapper.
            Dim cmdCSD As New SmartCommand("Exec pfSyncSQLPostSalesAcCsdAsSummarySelect @DocumentDate#d, @AcLocationID#s")
            cmdCSD.SetParameter("DocumentDate", Convert.ToDateTime(dRowSum.Item("DocumentDate")))
            cmdCSD.SetParameter("AcLocationID", dRowSum.Item("AcLocationID").ToString)

            ' Selects the payment lines for the group. Their insert calls are appended last, just
            ' before COMMIT.
            Dim cmdPY As New SmartCommand("Exec pfSyncSQLPostSalesAcCsmPaymentAsSummarySelect @DocumentDate#d, @AcLocationID#s")
            cmdPY.SetParameter("DocumentDate", Convert.ToDateTime(dRowSum.Item("DocumentDate")))
            cmdPY.SetParameter("AcLocationID", dRowSum.Item("AcLocationID").ToString)

            ' Selects the receipts to be marked as confirmed. Its rows feed strConfirm, which is
            ' run separately and only after the upload has been found in the upload table.
            Dim cmdCSMConfirm As New SmartCommand("Exec pfSyncSQLPostSalesAcCsmToConfirmSelectAsSummaryEx @DocumentDate#d, @AcLocationID#s")
            cmdCSMConfirm.SetParameter("DocumentDate", Convert.ToDateTime(dRowSum.Item("DocumentDate")))
            cmdCSMConfirm.SetParameter("AcLocationID", dRowSum.Item("AcLocationID").ToString)

            ' Each group gets two scripts. strCommand holds the upload inserts that run as one
            ' batch, and strConfirm holds the confirm calls. Both are created fresh for every
            ' group, so a failed group leaves no script text behind for the next one.
            Dim strCommand As New Text.StringBuilder
            Dim strConfirm As New Text.StringBuilder
            ' Snapshot of the error count before this group's work, so later checks can tell
            ' whether this group alone added errors. For example, with 2 errors left from earlier
            ' groups, intErrStart is 2. One failed select raises Count to 3, and both the post and
            ' the confirm are skipped for this group.
            Dim intErrStart As Integer = eRscMaster.Count

            ' Headers are read first because their row count decides whether the transaction
            ' wrapper is written at all.
            Dim dtCSMsum As DataTable = cmdCSM.ExecuteDataTable(eRscMaster)
            If dtCSMsum.Rows.Count > 0 Then
                strCommand.AppendLine("SET NOCOUNT ON")
                ' With XACT_ABORT ON, a run-time error in any statement makes SQL Server roll back
                ' the open transaction and stop the batch. When the wrapper is present, the
                ' group's headers, details and payments are therefore kept together or dropped
                ' together. NOCOUNT ON suppresses the row-count message of each statement.
                strCommand.AppendLine("SET XACT_ABORT ON")
                strCommand.AppendLine("BEGIN TRAN")
            End If

            ' After the loop this holds the DocumentNo of the last header row, and it keeps its
            ' initial String.Empty when the group has no headers. It is also the key for the
            ' upload check near the end of the group.
            Dim strDocNo As String = String.Empty
            For Each drCSMSum As DataRow In dtCSMsum.Rows
                strDocNo = drCSMSum.Item("DocumentNo").ToString

                ' Each header row becomes one call of the upload insert procedure. SetParameter
                ' fills each placeholder from the row column of the same name. GenerateScript
                ' turns the filled command into script text that is appended to strCommand, so
                ' nothing is executed inside this loop.
                Dim scriptCSM As New SmartCommand("Exec pfICenterSyncAcCSMiCenterUploadInsert @DocumentNo#s, @CardID#s, @DocumentDate#d, @SalesPerson#s, @Area#s, @ShipVia#s, @ShipAttention#s, @ShipAddress1#s, @ShipAddress2#s, @ShipAddress3#s, @ShipAddress4#s, @ShipTel1#s, @ShipTel2#s, @Amount#n, @Discount#n, @Tax#n, @Remark#s, @JobNo#s, @ControlAccount#s, @ControlDepartment#s, @DiscountAccount#s, @DiscountDepartment#s, @TaxAccount#s, @TaxDepartment#s, @TrxDate#d, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Counter#s, @Mirror_Front#s, @Mirror_Side1#s, @Mirror_Side2#s, @Mirror_Side3#s, @Mirror_Back#s, @Mirror_7Half#s, @Mirror_Other#s, @Install_Front_By#s, @Install_Side1_By#s, @Install_Side2_By#s, @Install_Side3_By#s, @Install_Back_By#s, @Install_7Half_By#s, @Install_Other_By#s, @Mechanic#s, @NewMileage#n, @LastMileage#n, @SalesOrder#s, @Package#s, @Card#n, @CardAccount#s, @BankCharges#n, @BankChargesAcc#s, @Cash#n, @Other#n, @OtherAccount#s, @DepositDate#d, @ReceiptNo#s, @Deposit#n, @CashDepartment#s, @CashRemark#s, @CardDepartment#s, @CardRemark#s, @OtherDepartment#s, @OtherRemark#s, @BankChargesDept#s, @BankChargesRemark#s, @ServiceID#s, @ServiceDesc#s, @TableNo#s, @POSCash#n, @Terminal#s, @Cashier#s, @TotalQty#n, @IsHold#s, @Tax1#n, @Tax1Account#s, @Tax1Department#s, @BankChargesType#s, @ReceiptType#s, @AllowPoint#s, @Point1#n, @Point2#n, @Point3#n, @PointMethod#s, @CollectionDate#d, @Points#n, @PointAmount#n, @Currency#s, @ExchangeRate#n, @IsPOS#s, @ExcludeDiscount#s, @Void#s, @CreditTermLogin#s, @ControlComm#n, @CardComm#n, @OtherComm#n, @Change#n, @OtherBalAcc#s, @OtherBalDept#s, @VatDate#d, @VatTrxDate#d, @IsEnableVat#s, @IsVatInclude#s, @VatType#s, @VatRate#n, @ApprovalCode#s, @CardType#s, @SupervisorLogin#s, @DocumentTime#t, @CardNo#s, @OtherBalance#n, @Point4#n, @VoidLogin#s, @DiscountLogin#s, @HandPhone#s, @VoucherAccount#s, @VoucherDepartment#s, @Voucher#n, @VoucherRemark#s, @CouponAccount#s, @CouponDepartment#s, @Coupon#n, @CouponRemark#s, @IsMemDay#s, @IsMemBonus#s, @sAllowGST#s, @fGSTAmt#n, @fGSTRate#n, @GSTAcc#s, @GSTDept#s, @DeleteLogin#s, @fLocalGSTAmt#n, @IsOnlineVOC#s, @IsRoundCents#s, @RoundAmt#n, @RoundDept#s, @RoundAcc#s, @RefundReceiptNo#s, @IsGstReg#s, @IsGstPrice#s, @CentsAdj#n, @LocalCentsAdj#n, @fGstAdj#n, @fLocalGstAdj#n, @IsIntegrate#s, @DepositNo#s, @IsCheque#s, @IsExportCSV#s, @fGSTAmtExc#n, @fLocalGSTAmtExc#n, @IsImpExp#s, @IsCapGoods#s, @Tax1fGSTAmt#n, @Tax1WGST#n, @Tax1WOGST#n, @IsTax1CompoundTax#s, @Tax1AcGstTaxCode#s")
                With scriptCSM
                    .SetParameter("DocumentNo", drCSMSum.Item("DocumentNo").ToString)
                    .SetParameter("CardID", drCSMSum.Item("CardID").ToString)
                    .SetParameter("DocumentDate", Convert.ToDateTime(drCSMSum.Item("DocumentDate")))
                    .SetParameter("SalesPerson", drCSMSum.Item("SalesPerson").ToString)
                    .SetParameter("Area", drCSMSum.Item("Area").ToString)
                    .SetParameter("ShipVia", drCSMSum.Item("ShipVia").ToString)
                    .SetParameter("ShipAttention", drCSMSum.Item("ShipAttention").ToString)
                    .SetParameter("ShipAddress1", drCSMSum.Item("ShipAddress1").ToString)
                    .SetParameter("ShipAddress2", drCSMSum.Item("ShipAddress2").ToString)
                    .SetParameter("ShipAddress3", drCSMSum.Item("ShipAddress3").ToString)
                    .SetParameter("ShipAddress4", drCSMSum.Item("ShipAddress4").ToString)
                    .SetParameter("ShipTel1", drCSMSum.Item("ShipTel1").ToString)
                    .SetParameter("ShipTel2", drCSMSum.Item("ShipTel2").ToString)
                    ' Numeric columns go through Convert.ToDecimal and date columns through
                    ' Convert.ToDateTime, and both throw on DBNull. The header select must
                    ' therefore return non-null values for these columns. Text columns use
                    ' ToString, which turns DBNull into an empty string.
                    .SetParameter("Amount", Convert.ToDecimal(drCSMSum.Item("Amount")))
                    .SetParameter("Discount", Convert.ToDecimal(drCSMSum.Item("Discount")))
                    .SetParameter("Tax", Convert.ToDecimal(drCSMSum.Item("Tax")))
                    .SetParameter("Remark", drCSMSum.Item("Remark").ToString)
                    .SetParameter("JobNo", drCSMSum.Item("JobNo").ToString)
                    .SetParameter("ControlAccount", drCSMSum.Item("ControlAccount").ToString)
                    .SetParameter("ControlDepartment", drCSMSum.Item("ControlDepartment").ToString)
                    .SetParameter("DiscountAccount", drCSMSum.Item("DiscountAccount").ToString)
                    .SetParameter("DiscountDepartment", drCSMSum.Item("DiscountDepartment").ToString)
                    .SetParameter("TaxAccount", drCSMSum.Item("TaxAccount").ToString)
                    .SetParameter("TaxDepartment", drCSMSum.Item("TaxDepartment").ToString)
                    .SetParameter("TrxDate", Convert.ToDateTime(drCSMSum.Item("TrxDate")))
                    .SetParameter("CreateBy", drCSMSum.Item("CreateBy").ToString)
                    .SetParameter("CreateDate", Convert.ToDateTime(drCSMSum.Item("CreateDate")))
                    .SetParameter("EditBy", drCSMSum.Item("EditBy").ToString)
                    .SetParameter("EditDate", Convert.ToDateTime(drCSMSum.Item("EditDate")))
                    .SetParameter("Counter", drCSMSum.Item("Counter").ToString)

                    .SetParameter("Mirror_Front", drCSMSum.Item("Mirror_Front").ToString)
                    .SetParameter("Mirror_Side1", drCSMSum.Item("Mirror_Side1").ToString)
                    .SetParameter("Mirror_Side2", drCSMSum.Item("Mirror_Side2").ToString)
                    .SetParameter("Mirror_Side3", drCSMSum.Item("Mirror_Side3").ToString)
                    .SetParameter("Mirror_Back", drCSMSum.Item("Mirror_Back").ToString)
                    .SetParameter("Mirror_7Half", drCSMSum.Item("Mirror_7Half").ToString)
                    .SetParameter("Mirror_Other", drCSMSum.Item("Mirror_Other").ToString)
                    .SetParameter("Install_Front_By", drCSMSum.Item("Install_Front_By").ToString)
                    .SetParameter("Install_Side1_By", drCSMSum.Item("Install_Side1_By").ToString)
                    .SetParameter("Install_Side2_By", drCSMSum.Item("Install_Side2_By").ToString)
                    .SetParameter("Install_Side3_By", drCSMSum.Item("Install_Side3_By").ToString)
                    .SetParameter("Install_Back_By", drCSMSum.Item("Install_Back_By").ToString)
                    .SetParameter("Install_7Half_By", drCSMSum.Item("Install_7Half_By").ToString)
                    .SetParameter("Install_Other_By", drCSMSum.Item("Install_Other_By").ToString)
                    .SetParameter("Mechanic", drCSMSum.Item("Mechanic").ToString)
                    ' Convert.ToInt32 rounds a fractional mileage to the nearest integer, with
                    ' halves going to the even neighbour, so 12345.5 becomes 12346 and 12346.5
                    ' also becomes 12346. A value outside the Int32 range throws.
                    .SetParameter("NewMileage", Convert.ToInt32(drCSMSum.Item("NewMileage")))
                    .SetParameter("LastMileage", Convert.ToInt32(drCSMSum.Item("LastMileage")))
                    .SetParameter("SalesOrder", drCSMSum.Item("SalesOrder").ToString)
                    .SetParameter("Package", drCSMSum.Item("Package").ToString)
                    .SetParameter("Card", Convert.ToDecimal(drCSMSum.Item("Card")))
                    .SetParameter("CardAccount", drCSMSum.Item("CardAccount").ToString)
                    .SetParameter("BankCharges", Convert.ToDecimal(drCSMSum.Item("BankCharges")))
                    .SetParameter("BankChargesAcc", drCSMSum.Item("BankChargesAcc").ToString)
                    .SetParameter("Cash", Convert.ToDecimal(drCSMSum.Item("Cash")))
                    .SetParameter("Other", Convert.ToDecimal(drCSMSum.Item("Other")))
                    .SetParameter("OtherAccount", drCSMSum.Item("OtherAccount").ToString)
                    .SetParameter("DepositDate", Convert.ToDateTime(drCSMSum.Item("DepositDate")))
                    .SetParameter("ReceiptNo", drCSMSum.Item("ReceiptNo").ToString)
                    .SetParameter("Deposit", Convert.ToDecimal(drCSMSum.Item("Deposit")))
                    .SetParameter("CashDepartment", drCSMSum.Item("CashDepartment").ToString)
                    .SetParameter("CashRemark", drCSMSum.Item("CashRemark").ToString)
                    .SetParameter("CardDepartment", drCSMSum.Item("CardDepartment").ToString)
                    .SetParameter("CardRemark", drCSMSum.Item("CardRemark").ToString)
                    .SetParameter("OtherDepartment", drCSMSum.Item("OtherDepartment").ToString)
                    .SetParameter("OtherRemark", drCSMSum.Item("OtherRemark").ToString)
                    .SetParameter("BankChargesDept", drCSMSum.Item("BankChargesDept").ToString)
                    .SetParameter("BankChargesRemark", drCSMSum.Item("BankChargesRemark").ToString)
                    .SetParameter("ServiceID", drCSMSum.Item("ServiceID").ToString)
                    .SetParameter("ServiceDesc", drCSMSum.Item("ServiceDesc").ToString)
                    .SetParameter("TableNo", drCSMSum.Item("TableNo").ToString)
                    .SetParameter("POSCash", Convert.ToDecimal(drCSMSum.Item("POSCash")))
                    .SetParameter("Terminal", drCSMSum.Item("Terminal").ToString)
                    .SetParameter("Cashier", drCSMSum.Item("Cashier").ToString)
                    .SetParameter("TotalQty", Convert.ToDecimal(drCSMSum.Item("TotalQty")))
                    .SetParameter("IsHold", drCSMSum.Item("IsHold").ToString)
                    .SetParameter("Tax1", Convert.ToDecimal(drCSMSum.Item("Tax1")))
                    .SetParameter("Tax1Account", drCSMSum.Item("Tax1Account").ToString)
                    .SetParameter("Tax1Department", drCSMSum.Item("Tax1Department").ToString)
                    .SetParameter("BankChargesType", drCSMSum.Item("BankChargesType").ToString)
                    .SetParameter("ReceiptType", drCSMSum.Item("ReceiptType").ToString)
                    .SetParameter("AllowPoint", drCSMSum.Item("AllowPoint").ToString)
                    .SetParameter("Point1", Convert.ToDecimal(drCSMSum.Item("Point1")))
                    .SetParameter("Point2", Convert.ToDecimal(drCSMSum.Item("Point2")))
                    .SetParameter("Point3", Convert.ToDecimal(drCSMSum.Item("Point3")))
                    .SetParameter("PointMethod", drCSMSum.Item("PointMethod").ToString)
                    .SetParameter("CollectionDate", Convert.ToDateTime(drCSMSum.Item("CollectionDate")))
                    .SetParameter("Points", Convert.ToDecimal(drCSMSum.Item("Points")))
                    .SetParameter("PointAmount", Convert.ToDecimal(drCSMSum.Item("PointAmount")))
                    .SetParameter("Currency", drCSMSum.Item("Currency").ToString)
                    .SetParameter("ExchangeRate", Convert.ToDecimal(drCSMSum.Item("ExchangeRate")))
                    .SetParameter("IsPOS", drCSMSum.Item("IsPOS").ToString)
                    .SetParameter("ExcludeDiscount", drCSMSum.Item("ExcludeDiscount").ToString)
                    .SetParameter("Void", drCSMSum.Item("Void").ToString)
                    .SetParameter("CreditTermLogin", drCSMSum.Item("CreditTermLogin").ToString)
                    .SetParameter("ControlComm", drCSMSum.Item("ControlComm").ToString)
                    .SetParameter("CardComm", drCSMSum.Item("CardComm").ToString)
                    .SetParameter("OtherComm", drCSMSum.Item("OtherComm").ToString)
                    .SetParameter("Change", Convert.ToDecimal(drCSMSum.Item("Change")))
                    .SetParameter("OtherBalAcc", drCSMSum.Item("OtherBalAcc").ToString)
                    .SetParameter("OtherBalDept", drCSMSum.Item("OtherBalDept").ToString)
                    .SetParameter("VatDate", Convert.ToDateTime(drCSMSum.Item("VatDate")))
                    .SetParameter("VatTrxDate", Convert.ToDateTime(drCSMSum.Item("VatTrxDate")))
                    .SetParameter("IsEnableVat", drCSMSum.Item("IsEnableVat").ToString)
                    .SetParameter("IsVatInclude", drCSMSum.Item("IsVatInclude").ToString)
                    .SetParameter("VatType", drCSMSum.Item("VatType").ToString)
                    .SetParameter("VatRate", drCSMSum.Item("VatRate").ToString)
                    .SetParameter("ApprovalCode", drCSMSum.Item("ApprovalCode").ToString)
                    .SetParameter("CardType", drCSMSum.Item("CardType").ToString)
                    .SetParameter("SupervisorLogin", drCSMSum.Item("SupervisorLogin").ToString)
                    .SetParameter("DocumentTime", Convert.ToDateTime(drCSMSum.Item("DocumentTime")))
                    .SetParameter("CardNo", drCSMSum.Item("CardNo").ToString)
                    .SetParameter("OtherBalance", Convert.ToDecimal(drCSMSum.Item("OtherBalance")))
                    .SetParameter("Point4", Convert.ToDecimal(drCSMSum.Item("Point4")))
                    .SetParameter("VoidLogin", drCSMSum.Item("VoidLogin").ToString)
                    .SetParameter("DiscountLogin", drCSMSum.Item("DiscountLogin").ToString)
                    .SetParameter("HandPhone", drCSMSum.Item("HandPhone").ToString)
                    .SetParameter("VoucherAccount", drCSMSum.Item("VoucherAccount").ToString)
                    .SetParameter("VoucherDepartment", drCSMSum.Item("VoucherDepartment").ToString)
                    .SetParameter("Voucher", Convert.ToDecimal(drCSMSum.Item("Voucher")))
                    .SetParameter("VoucherRemark", drCSMSum.Item("VoucherRemark").ToString)
                    .SetParameter("CouponAccount", drCSMSum.Item("CouponAccount").ToString)
                    .SetParameter("CouponDepartment", drCSMSum.Item("CouponDepartment").ToString)
                    .SetParameter("Coupon", Convert.ToDecimal(drCSMSum.Item("Coupon")))
                    .SetParameter("CouponRemark", drCSMSum.Item("CouponRemark").ToString)
                    .SetParameter("IsMemDay", drCSMSum.Item("IsMemDay").ToString)
                    .SetParameter("IsMemBonus", drCSMSum.Item("IsMemBonus").ToString)
                    .SetParameter("sAllowGST", drCSMSum.Item("sAllowGST").ToString)
                    .SetParameter("fGSTAmt", Convert.ToDecimal(drCSMSum.Item("fGSTAmt")))
                    .SetParameter("fGSTRate", Convert.ToDecimal(drCSMSum.Item("fGSTRate")))
                    .SetParameter("GSTAcc", drCSMSum.Item("GSTAcc").ToString)
                    .SetParameter("GSTDept", drCSMSum.Item("GSTDept").ToString)
                    .SetParameter("DeleteLogin", drCSMSum.Item("DeleteLogin").ToString)
                    .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drCSMSum.Item("fLocalGSTAmt")))
                    .SetParameter("IsOnlineVOC", drCSMSum.Item("IsOnlineVOC").ToString)
                    .SetParameter("IsRoundCents", drCSMSum.Item("IsRoundCents").ToString)
                    .SetParameter("RoundAmt", Convert.ToDecimal(drCSMSum.Item("RoundAmt")))
                    .SetParameter("RoundDept", drCSMSum.Item("RoundDept").ToString)
                    .SetParameter("RoundAcc", drCSMSum.Item("RoundAcc").ToString)
                    .SetParameter("RefundReceiptNo", drCSMSum.Item("RefundReceiptNo").ToString)
                    .SetParameter("IsGstReg", drCSMSum.Item("IsGstReg").ToString)
                    .SetParameter("IsGstPrice", drCSMSum.Item("IsGstPrice").ToString)
                    .SetParameter("CentsAdj", Convert.ToDecimal(drCSMSum.Item("CentsAdj")))
                    .SetParameter("LocalCentsAdj", Convert.ToDecimal(drCSMSum.Item("LocalCentsAdj")))
                    .SetParameter("fGstAdj", Convert.ToDecimal(drCSMSum.Item("fGstAdj")))
                    .SetParameter("fLocalGstAdj", Convert.ToDecimal(drCSMSum.Item("fLocalGstAdj")))
                    .SetParameter("IsIntegrate", drCSMSum.Item("IsIntegrate").ToString)
                    .SetParameter("DepositNo", drCSMSum.Item("DepositNo").ToString)
                    .SetParameter("IsCheque", drCSMSum.Item("IsCheque").ToString)
                    .SetParameter("IsExportCSV", drCSMSum.Item("IsExportCSV").ToString)
                    .SetParameter("fGSTAmtExc", Convert.ToDecimal(drCSMSum.Item("fGSTAmtExc")))
                    .SetParameter("fLocalGSTAmtExc", Convert.ToDecimal(drCSMSum.Item("fLocalGSTAmtExc")))
                    .SetParameter("IsImpExp", drCSMSum.Item("IsImpExp").ToString)
                    .SetParameter("IsCapGoods", drCSMSum.Item("IsCapGoods").ToString)
                    .SetParameter("Tax1fGSTAmt", Convert.ToDecimal(drCSMSum.Item("Tax1fGSTAmt")))
                    .SetParameter("Tax1WGST", Convert.ToDecimal(drCSMSum.Item("Tax1WGST")))
                    .SetParameter("Tax1WOGST", Convert.ToDecimal(drCSMSum.Item("Tax1WOGST")))
                    .SetParameter("IsTax1CompoundTax", drCSMSum.Item("IsTax1CompoundTax").ToString)
                    .SetParameter("Tax1AcGstTaxCode", drCSMSum.Item("Tax1AcGstTaxCode").ToString)

                    ' GenerateScript is given the command's own SQL text, and its result becomes
                    ' one statement of the batch. The order of the three loops therefore fixes the
                    ' order in which the statements run.
                    strCommand.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            ' The confirm list is selected once, after the header rows, so each receipt gets one
            ' confirm statement, with RefNo set to the last header's DocumentNo, the one the
            ' upload check below looks up.
            Dim dt As DataTable = cmdCSMConfirm.ExecuteDataTable(eRscMaster)
            ' One confirm statement is built per returned row. This happens whether or not the
            ' group had header rows, since this loop does not look at dtCSMsum.
            For Each drCFM As DataRow In dt.Rows
                Dim cmdCSMConfirmUpdate As New SmartCommand("Exec pfSyncSQLPostSalesAcCsmConfirm @DocumentNo#s, @RefNo#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n")
                With cmdCSMConfirmUpdate
                    .SetParameter("DocumentNo", drCFM.Item("DocumentNo").ToString)
                    .SetParameter("RefNo", strDocNo)
                    ' Every confirm statement gets the fixed text "i-Center" for CreateBy and
                    ' EditBy, and Stamp is 0 for each one.
                    .SetParameter("CreateBy", "i-Center")
                    ' Now is read separately for CreateDate and EditDate and again for each row,
                    ' so these values can differ by a few ticks. They record when the script was
                    ' built, not when the confirm is finally executed.
                    .SetParameter("CreateDate", Now)
                    .SetParameter("EditBy", "i-Center")
                    .SetParameter("EditDate", Now)
                    .SetParameter("Stamp", 0)

                    strConfirm.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            ' Detail lines are selected only after the header and confirm tables. Their calls
            ' follow all header calls in strCommand, matching the order of the batch.
            Dim dtCSDsum As DataTable = cmdCSD.ExecuteDataTable(eRscMaster)

            For Each drCSDSum As DataRow In dtCSDsum.Rows
                ' One detail row becomes one insert call in the shared batch. As with headers,
                ' numeric and date columns must not be DBNull, because the conversions throw.
                Dim scriptCSD As New SmartCommand("Exec pfICenterSyncAcCSDiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @StockID#s, @Qty#n, @Cost#n, @Price#n, @Discount#n, @Notes#s, @Account#s, @Department#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Discount1#n, @Discount2#n, @CalTax#n, @Mechanic1#s, @Commission1#n, @Mechanic2#s, @Commission2#n, @UOM#s, @BaseUom#s, @Operator#s, @Conversion_Rate#n, @UomQty#n, @MatchType#s, @MatchDocument#s, @Item#n, @JobNo#s, @FOC#s, @StkPoint1#n, @StkPoint2#n, @StkPoint3#n, @StkPointMethod#s, @IsWeight#s, @MixID#s, @BatchNo#s, @ExpiryDate#d, @IsPwp#s, @IsFreeOne#s, @MinPriceLogin#s, @PriceCommissionRate#n, @TradeIn#s, @RefNo#s, @Brand#s, @ItemCardComm#n, @OriginalCost#n, @ISBN#s, @StkCurrency#s, @StkRate#n, @ForeignPrice#n, @GWeight#n, @ItemAmount#n, @ItemTotal#n, @NegativeQtyLogin#s, @RHeight#n, @RWidth#n, @RPrice#n, @RSquare#s, @StkPoint4#n, @StkPoints#n, @StkPointAmt#n, @IsWeightItem#s, @IsVoid#s, @Package#s, @PackageItemNo#n, @DiscountLogin#s, @recno#s, @FirstCost#n, @RowNo#n, @MinimumPrice#n, @PromoType#s, @SmCode#s, @IsMemDisc#s, @BonusRate#n, @fGSTAmt#n, @sIsGSTCom#s, @ChgPriceLogin#s, @MaxDiscPercD#n, @SuperDiscount#n, @SuperDiscountPerc#n, @fLocalGSTAmt#n, @MaxDiscD#n, @GSTAccD#s, @GSTRateD#n, @GSTDeptD#s, @PriceInput#n, @PriceWGST#n, @PriceWOGST#n, @DiscWGST#n, @DiscWOGST#n, @ItemTotalWGST#n, @IsZeroPriceTradeIn#s, @IsSerialNoFrTradeIn#s, @sIsGSTItem#s, @AcGstTaxCode#s, @IsGSTTaxExc#s")

                With scriptCSD
                    .SetParameter("DocumentNo", drCSDSum.Item("DocumentNo").ToString)
                    .SetParameter("ItemNo", Convert.ToDecimal(drCSDSum.Item("ItemNo")))
                    .SetParameter("StockID", drCSDSum.Item("StockID").ToString)
                    .SetParameter("Qty", Convert.ToDecimal(drCSDSum.Item("Qty")))
                    .SetParameter("Cost", Convert.ToDecimal(drCSDSum.Item("Cost")))
                    .SetParameter("Price", Convert.ToDecimal(drCSDSum.Item("Price")))
                    .SetParameter("Discount", Convert.ToDecimal(drCSDSum.Item("Discount")))
                    .SetParameter("Notes", drCSDSum.Item("Notes").ToString)
                    .SetParameter("Account", drCSDSum.Item("Account").ToString)
                    .SetParameter("Department", drCSDSum.Item("Department").ToString)
                    .SetParameter("CreateBy", drCSDSum.Item("CreateBy").ToString)
                    .SetParameter("CreateDate", Convert.ToDateTime(drCSDSum.Item("CreateDate")))
                    .SetParameter("EditBy", drCSDSum.Item("EditBy").ToString)
                    .SetParameter("EditDate", Convert.ToDateTime(drCSDSum.Item("EditDate")))
                    .SetParameter("Discount1", Convert.ToDecimal(drCSDSum.Item("Discount1")))
                    .SetParameter("Discount2", Convert.ToDecimal(drCSDSum.Item("Discount2")))
                    .SetParameter("CalTax", Convert.ToDecimal(drCSDSum.Item("CalTax")))
                    .SetParameter("Mechanic1", drCSDSum.Item("Mechanic1").ToString)
                    .SetParameter("Commission1", Convert.ToDecimal(drCSDSum.Item("Commission1")))
                    .SetParameter("Mechanic2", drCSDSum.Item("Mechanic2").ToString)
                    .SetParameter("Commission2", Convert.ToDecimal(drCSDSum.Item("Commission2")))
                    .SetParameter("UOM", drCSDSum.Item("UOM").ToString)
                    .SetParameter("BaseUom", drCSDSum.Item("BaseUom").ToString)
                    .SetParameter("Operator", drCSDSum.Item("Operator").ToString)
                    .SetParameter("Conversion_Rate", Convert.ToDecimal(drCSDSum.Item("Conversion_Rate")))
                    .SetParameter("UomQty", Convert.ToDecimal(drCSDSum.Item("UomQty")))
                    .SetParameter("MatchType", drCSDSum.Item("MatchType").ToString)
                    .SetParameter("MatchDocument", drCSDSum.Item("MatchDocument").ToString)
                    .SetParameter("Item", Convert.ToDecimal(drCSDSum.Item("Item")))
                    .SetParameter("JobNo", drCSDSum.Item("JobNo").ToString)
                    .SetParameter("FOC", drCSDSum.Item("FOC").ToString)
                    .SetParameter("StkPoint1", Convert.ToDecimal(drCSDSum.Item("StkPoint1")))
                    .SetParameter("StkPoint2", Convert.ToDecimal(drCSDSum.Item("StkPoint2")))
                    .SetParameter("StkPoint3", Convert.ToDecimal(drCSDSum.Item("StkPoint3")))
                    .SetParameter("StkPointMethod", drCSDSum.Item("StkPointMethod").ToString)
                    .SetParameter("IsWeight", drCSDSum.Item("IsWeight").ToString)
                    .SetParameter("MixID", drCSDSum.Item("MixID").ToString)
                    .SetParameter("BatchNo", drCSDSum.Item("BatchNo").ToString)
                    .SetParameter("ExpiryDate", Convert.ToDateTime(drCSDSum.Item("ExpiryDate")))
                    .SetParameter("IsPwp", drCSDSum.Item("IsPwp").ToString)
                    .SetParameter("IsFreeOne", drCSDSum.Item("IsFreeOne").ToString)
                    .SetParameter("MinPriceLogin", drCSDSum.Item("MinPriceLogin").ToString)
                    .SetParameter("PriceCommissionRate", Convert.ToDecimal(drCSDSum.Item("PriceCommissionRate")))
                    .SetParameter("TradeIn", drCSDSum.Item("TradeIn").ToString)
                    .SetParameter("RefNo", drCSDSum.Item("RefNo").ToString)
                    .SetParameter("Brand", drCSDSum.Item("Brand").ToString)
                    .SetParameter("ItemCardComm", Convert.ToDecimal(drCSDSum.Item("ItemCardComm")))
                    .SetParameter("OriginalCost", Convert.ToDecimal(drCSDSum.Item("OriginalCost")))
                    .SetParameter("ISBN", drCSDSum.Item("ISBN").ToString)
                    .SetParameter("StkCurrency", drCSDSum.Item("StkCurrency").ToString)
                    .SetParameter("StkRate", Convert.ToDecimal(drCSDSum.Item("StkRate")))
                    .SetParameter("ForeignPrice", Convert.ToDecimal(drCSDSum.Item("ForeignPrice")))
                    .SetParameter("GWeight", Convert.ToDecimal(drCSDSum.Item("GWeight")))
                    .SetParameter("ItemAmount", Convert.ToDecimal(drCSDSum.Item("ItemAmount")))
                    .SetParameter("ItemTotal", Convert.ToDecimal(drCSDSum.Item("ItemTotal")))
                    .SetParameter("NegativeQtyLogin", drCSDSum.Item("NegativeQtyLogin").ToString)
                    .SetParameter("RHeight", Convert.ToDecimal(drCSDSum.Item("RHeight")))
                    .SetParameter("RWidth", Convert.ToDecimal(drCSDSum.Item("RWidth")))
                    .SetParameter("RPrice", Convert.ToDecimal(drCSDSum.Item("RPrice")))
                    .SetParameter("RSquare", drCSDSum.Item("RSquare").ToString)
                    .SetParameter("StkPoint4", Convert.ToDecimal(drCSDSum.Item("StkPoint4")))
                    .SetParameter("StkPoints", Convert.ToDecimal(drCSDSum.Item("StkPoints")))
                    .SetParameter("StkPointAmt", Convert.ToDecimal(drCSDSum.Item("StkPointAmt")))
                    .SetParameter("IsWeightItem", drCSDSum.Item("IsWeightItem").ToString)
                    .SetParameter("IsVoid", drCSDSum.Item("IsVoid").ToString)
                    .SetParameter("Package", drCSDSum.Item("Package").ToString)
                    .SetParameter("PackageItemNo", Convert.ToDecimal(drCSDSum.Item("PackageItemNo")))
                    .SetParameter("DiscountLogin", drCSDSum.Item("DiscountLogin").ToString)
                    ' RecNo falls back to the line's ItemNo when it is empty, and DBNull counts as
                    ' empty here because its ToString is an empty string. For example, ItemNo 3
                    ' with a DBNull RecNo sends "3", while a RecNo of "7" is sent unchanged.
                    If drCSDSum.Item("RecNo").ToString = String.Empty Then
                        .SetParameter("RecNo", drCSDSum.Item("ItemNo").ToString)
                    Else
                        .SetParameter("RecNo", drCSDSum.Item("RecNo").ToString)
                    End If
                    .SetParameter("FirstCost", Convert.ToDecimal(drCSDSum.Item("FirstCost")))
                    .SetParameter("RowNo", Convert.ToDecimal(drCSDSum.Item("RowNo")))
                    .SetParameter("MinimumPrice", Convert.ToDecimal(drCSDSum.Item("MinimumPrice")))
                    .SetParameter("PromoType", drCSDSum.Item("PromoType").ToString)
                    .SetParameter("SmCode", drCSDSum.Item("SmCode").ToString)
                    .SetParameter("IsMemDisc", drCSDSum.Item("IsMemDisc").ToString)
                    .SetParameter("BonusRate", Convert.ToDecimal(drCSDSum.Item("BonusRate")))
                    .SetParameter("fGSTAmt", Convert.ToDecimal(drCSDSum.Item("fGSTAmt")))
                    .SetParameter("sIsGSTCom", drCSDSum.Item("sIsGSTCom").ToString)
                    .SetParameter("ChgPriceLogin", drCSDSum.Item("ChgPriceLogin").ToString)
                    .SetParameter("MaxDiscPercD", Convert.ToDecimal(drCSDSum.Item("MaxDiscPercD")))
                    .SetParameter("SuperDiscount", Convert.ToDecimal(drCSDSum.Item("SuperDiscount")))
                    .SetParameter("SuperDiscountPerc", Convert.ToDecimal(drCSDSum.Item("SuperDiscountPerc")))
                    .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drCSDSum.Item("fLocalGSTAmt")))
                    .SetParameter("MaxDiscD", Convert.ToDecimal(drCSDSum.Item("MaxDiscD")))
                    .SetParameter("GSTAccD", drCSDSum.Item("GSTAccD").ToString)
                    .SetParameter("GSTRateD", Convert.ToDecimal(drCSDSum.Item("GSTRateD")))
                    .SetParameter("GSTDeptD", drCSDSum.Item("GSTDeptD").ToString)
                    .SetParameter("PriceInput", Convert.ToDecimal(drCSDSum.Item("PriceInput")))
                    .SetParameter("PriceWGST", Convert.ToDecimal(drCSDSum.Item("PriceWGST")))
                    .SetParameter("PriceWOGST", Convert.ToDecimal(drCSDSum.Item("PriceWOGST")))
                    .SetParameter("DiscWGST", Convert.ToDecimal(drCSDSum.Item("DiscWGST")))
                    .SetParameter("DiscWOGST", Convert.ToDecimal(drCSDSum.Item("DiscWOGST")))
                    .SetParameter("ItemTotalWGST", Convert.ToDecimal(drCSDSum.Item("ItemTotalWGST")))
                    .SetParameter("IsZeroPriceTradeIn", drCSDSum.Item("IsZeroPriceTradeIn").ToString)
                    .SetParameter("IsSerialNoFrTradeIn", drCSDSum.Item("IsSerialNoFrTradeIn").ToString)
                    .SetParameter("sIsGSTItem", drCSDSum.Item("sIsGSTItem").ToString)
                    .SetParameter("AcGstTaxCode", drCSDSum.Item("AcGstTaxCode").ToString)
                    .SetParameter("IsGSTTaxExc", drCSDSum.Item("IsGSTTaxExc").ToString)

                    ' Details are appended to the same strCommand as the headers, so they fall
                    ' between BEGIN TRAN and COMMIT whenever the group has header rows.
                    strCommand.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            ' Payments are selected and appended last. When the group has no header rows, no BEGIN
            ' TRAN or COMMIT surrounds the detail and payment calls.
            Dim dtPaySum As DataTable = cmdPY.ExecuteDataTable(eRscMaster)
            For Each drPaySum As DataRow In dtPaySum.Rows
                Dim scriptPaySum As New SmartCommand("Exec pfICenterSyncAcCSMPaymentiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @AcPaymentCode#s, @Amount#n, @CardNo#s, @ApprovalCode#s, @BankCharges#n, @BankName#s, @CardName#s, @PaymentType#s, @GLCode#s")
                With scriptPaySum
                    .SetParameter("DocumentNo", drPaySum.Item("DocumentNo").ToString)
                    .SetParameter("ItemNo", drPaySum.Item("ItemNo").ToString)
                    .SetParameter("AcPaymentCode", drPaySum.Item("AcPaymentCode").ToString)
                    ' Amount and BankCharges are converted from their text form, so they are
                    ' parsed with the current culture's number format. A DBNull value gives an
                    ' empty string, which makes Convert.ToDecimal throw a FormatException outside
                    ' any Try block in this method.
                    .SetParameter("Amount", Convert.ToDecimal(drPaySum.Item("Amount").ToString))
                    .SetParameter("CardNo", drPaySum.Item("CardNo").ToString)
                    .SetParameter("ApprovalCode", drPaySum.Item("ApprovalCode").ToString)
                    .SetParameter("BankCharges", Convert.ToDecimal(drPaySum.Item("BankCharges").ToString))
                    .SetParameter("BankName", drPaySum.Item("BankName").ToString)
                    .SetParameter("CardName", drPaySum.Item("CardName").ToString)
                    .SetParameter("PaymentType", drPaySum.Item("PaymentType").ToString)
                    .SetParameter("GLCode", drPaySum.Item("GLCode").ToString)

                    strCommand.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            ' COMMIT is written under the same condition as BEGIN TRAN, so the batch has either a
            ' matching pair or neither.
            If dtCSMsum.Rows.Count > 0 Then
                strCommand.AppendLine("COMMIT")
            End If

            ' This Try keeps an exception from building or posting the batch from leaving the
            ' method. The exception becomes an entry in eRscMaster instead.
            Try
                ' The SqlCommand is created without a connection. It only carries the text,
                ' command type and timeout to SmartSQLClient, and Using disposes it once the post
                ' returns or throws.
                Using cmdPost As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand With {.CommandType = CommandType.Text}
                    cmdPost.CommandText = strCommand.ToString
                    ' SqlCommand.CommandTimeout is measured in seconds, so 60000 allows about 16.7
                    ' hours for the batch.
                    cmdPost.CommandTimeout = 60000

                    ' The batch is posted only when this group's selects recorded no error. Its
                    ' errors are added to eRscMaster, so errors from earlier groups and from the
                    ' select calls stay in the list for the caller.
                    If eRscMaster.Count = intErrStart Then
                        ' The post returns its own error list rather than throwing for each
                        ' failure. An empty list means the batch reported no error.
                        Dim eRscPost As SmartAccErrMsgList = SmartSQLClient.Instance().ExecuteNonQuery(cmdPost)
                        ' All post errors go in as a single entry built from the list's Text, so
                        ' Count rises by one however many errors the batch reported.
                        If eRscPost.Count > 0 Then eRscMaster.Add(eRscPost.Text)
                    End If
                End Using
            Catch ex As Exception
                ' ex.ToString keeps the exception type, message and stack trace in the entry.
                eRscMaster.Add("Unable to insert record to SmartSQL." & vbCrLf & ex.ToString)
            End Try

            Try
                ' Any error added for this group skips the confirm for this group, whether it came
                ' from the post or from the catch above. Posting of later groups goes on regardless.
                If eRscMaster.Count = intErrStart Then
                    ' Only strDocNo, the last header number of the group, is looked up. When the
                    ' transaction wrapper was written, the group's headers commit or roll back
                    ' together, so that one number stands for the whole group.
                    Dim oCmdCheckExist As SmartSQLClientCommand = _
                            New SmartSQLClientCommand("Select 1 As rCount From AcCSMiCenterUpload Where DocumentNo=@DocumentNo#s")
                    oCmdCheckExist.SetParameter("DocumentNo", strDocNo)
                    ' If this select adds an error, the confirm is still decided by dtRes alone,
                    ' because Count is not compared again after this call.
                    Dim dtRes As DataTable = oCmdCheckExist.ExecuteDataTable(eRscMaster)

                    If dtRes.Rows.Count > 0 Then           'CSM record is successfully posted
                        ' The whole strConfirm text runs as one command, so every receipt of the
                        ' group is confirmed in a single call. When no upload row is found, the
                        ' group stays unconfirmed and no error is added.
                        Dim oCmdConfirm As SmartCommand = New SmartCommand(strConfirm.ToString)
                        ' Failures of the confirm call are reported into eRscMaster by the command
                        ' itself rather than thrown here.
                        oCmdConfirm.ExecuteNonQueryCommand(eRscMaster)
                    End If
                End If
            Catch ex As Exception
                ' An exception from the check or the confirm becomes one entry. Whatever the post
                ' already committed for this group is not undone; only the confirm is missing.
                eRscMaster.Add("Unable to insert record to AcCsmConfirm." & vbCrLf & ex.ToString)
            End Try

        Next
    End Sub

#End Region

End Class
