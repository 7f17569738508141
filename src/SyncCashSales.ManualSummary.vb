' Posts summarised cash sales to an upload store one day-and-location at a time, turning each
' day's rows into one scripted batch. DoManualPostingInSummary first refuses to run while any
' payment code lacks a GL payment mapping. It then loads the pending day/location rows into the
' shared dtServerData field and walks them. For each row it reads the header, confirm, detail and
' payment rows and renders each as a SQL statement. It runs the header/detail/payment script as
' one batch, checks that the last header reached AcCSMiCenterUpload, runs the confirm script and
' only then sets IsSync to 'Y'. All errors collect in the caller's eRscMaster list, and each day
' compares against its own starting count, so one failing day does not stop the next.
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports SmartAccLibrary.SMTSystemUtil
Imports DevExpress.XtraEditors
Imports RemObjects.DataAbstract
Imports RemObjects.DataAbstract.Linq

Partial Public Class SyncCashSales
    Inherits SmartSync


    ''' <summary>
    ''' Reports most failures by adding to eRscMaster rather than by throwing, so the caller reads
    ''' the list's count afterwards. pbarMaster is driven from zero up to the number of day/location
    ''' rows. The row-to-parameter conversions run outside both Try blocks, so an exception from
    ''' them (for example Convert.ToDecimal on a DBNull column) is not caught here and leaves the
    ''' method, ending the run for all remaining days.
    ''' </summary>
    Private Sub DoManualPostingInSummary(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccLibrary.SmartAccErrMsgList)
        Dim oCmd As SmartCommand
        Dim dt As DataTable

        ' Pre-check: each row returned carries, in its first column, a payment code with no GL
        ' payment mapping for this company and client socket. Posting does not start while any
        ' such row exists.
        oCmd = New SmartCommand("EXEC pfSyncSQLSalesManualAcPaymentCodeCheck @AcCompanyID#s,@AcClientSocketSQLID#s")
        oCmd.SetParameter("AcCompanyID", GetCompanyID())
        oCmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        dt = oCmd.ExecuteDataTable(eRscMaster)

        ' Any error already in the list, including one from the check itself, ends the run before
        ' any day is read or posted. eRscMaster comes in ByRef, so errors the caller added earlier
        ' also count here.
        If eRscMaster.Count > 0 Then Exit Sub

        ' All unmapped codes are gathered into one message, one code per line, so the user sees
        ' the whole list at once. For example, two returned rows produce the heading, two code
        ' lines, a blank line and the closing instruction.
        If dt.Rows.Count > 0 Then
            Dim StrBdr As New Text.StringBuilder
            StrBdr.AppendLine("The following payment code is not set in GL Payment Mapping:")
            For Each oRow As DataRow In dt.Rows
                ' oRow(0) takes the first column by position, so the check procedure's column
                ' order matters, not its column names. A DBNull value prints as an empty line.
                StrBdr.AppendLine(oRow(0).ToString)
            Next
            StrBdr.AppendLine("")
            StrBdr.AppendLine("Please complete the setting in i-Center before continue posting.")
            ' AddFmt adds the whole message as one entry, so eRscMaster grows by exactly one,
            ' whatever the number of missing codes.
            eRscMaster.AddFmt(StrBdr.ToString)
            Exit Sub
        End If

        ' Loads the pending day/location rows into the class-level dtServerData rather than into a
        ' local, so the table remains on the instance after this method returns. Each row must
        ' carry TransactionDate, AcLocationID and AcConfirmSalesMID, which the loop below reads.
        oCmd = New SmartCommand("Exec pfSyncSQLAcConfirmSalesMSelect @AcCompanyID#s, @AcClientSocketSQLID#s")
        oCmd.SetParameter("AcCompanyID", GetCompanyID())
        oCmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        dtServerData = oCmd.ExecuteDataTable(eRscMaster)

        ' The bar counts whole days. With 3 rows, Maximum is 3 and Position steps to 1, 2 and 3 as
        ' each day starts, so the bar is full when the last day begins, not when it finishes.
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        For Each oRowM As DataRow In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            ' Pumps the message queue so the bar repaints and the form keeps responding during
            ' this long synchronous loop.
            Application.DoEvents()
            ' Baseline for this day. Every later "Count = intErrStart" test asks whether this day
            ' alone added errors. Earlier failed days leave their messages in the list but do not
            ' block later days.
            Dim intErrStart As Integer = eRscMaster.Count

            Dim cmdCSMSummary As SmartCommand
            Dim cmdCSDSummary As SmartCommand
            Dim cmdCSMPaymentSummary As SmartCommand
            Dim cmdConfirm As SmartCommand

            ' All four read commands share the same key, the row's TransactionDate and
            ' AcLocationID, so the header, detail, payment and confirm rows all belong to one day
            ' at one location. They are only built here; each one runs just before its own rows
            ' are scripted.
            cmdCSMSummary = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmAsSummarySelect @DocumentDate#d, @AcLocationID#s")
            cmdCSMSummary.SetParameter("DocumentDate", Convert.ToDateTime(oRowM("TransactionDate")))
            cmdCSMSummary.SetParameter("AcLocationID", oRowM("AcLocationID").ToString)

            cmdCSDSummary = New SmartCommand("Exec pfSyncSQLPostSalesAcCsdAsSummarySelect @DocumentDate#d, @AcLocationID#s")
            cmdCSDSummary.SetParameter("DocumentDate", Convert.ToDateTime(oRowM("TransactionDate")))
            cmdCSDSummary.SetParameter("AcLocationID", oRowM("AcLocationID").ToString)

            cmdCSMPaymentSummary = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmPaymentAsSummarySelect @DocumentDate#d, @AcLocationID#s")
            cmdCSMPaymentSummary.SetParameter("DocumentDate", Convert.ToDateTime(oRowM("TransactionDate")))
            cmdCSMPaymentSummary.SetParameter("AcLocationID", oRowM("AcLocationID").ToString)

            cmdConfirm = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmToConfirmSelectAsSummaryEx @DocumentDate#d, @AcLocationID#s")
            cmdConfirm.SetParameter("DocumentDate", Convert.ToDateTime(oRowM("TransactionDate")))
            cmdConfirm.SetParameter("AcLocationID", oRowM("AcLocationID").ToString)

            ' StrBdr gathers the header, detail and payment inserts into the batch sent to
            ' SmartSQL. StrBdr2 gathers the confirm statements separately, because they run later
            ' and only after the upload has been checked.
            Dim StrBdr As New StringBuilder
            Dim StrBdr2 As New StringBuilder

            ' Header rows are read first for two reasons: their count decides whether the batch
            ' gets a transaction wrapper, and the last of them sets strDocNo.
            Dim dtCSM As DataTable = cmdCSMSummary.ExecuteDataTable(eRscMaster)
            ' The wrapper opens only when there are header rows, and the COMMIT further down uses
            ' the same test, so BEGIN TRAN and COMMIT always come as a pair. XACT_ABORT ON makes
            ' SQL Server roll back the whole transaction on a run-time error, so the day's inserts
            ' land together or not at all. NOCOUNT ON stops the row-count message each statement
            ' would otherwise send. When a day has no header rows, any detail or payment inserts
            ' go into the batch without this wrapper.
            If (dtCSM.Rows.Count > 0) Then
                StrBdr.AppendLine("SET NOCOUNT ON")
                StrBdr.AppendLine("SET XACT_ABORT ON")
                StrBdr.AppendLine("BEGIN TRAN")
            End If

            ' Holds the DocumentNo of the last header scripted. It sets the RefNo of every confirm
            ' statement and the key of the upload check after the batch. With no header rows it
            ' keeps its initial value.
            Dim strDocNo As String = String.Empty
            For Each oRow As DataRow In dtCSM.Rows
                strDocNo = oRow.Item("DocumentNo").ToString
                Dim oCmdCSM As SmartCommand
                ' Each header row becomes one call to the upload insert procedure. The placeholder
                ' names match the SetParameter names without their #-suffix. Every column named
                ' below must exist in the summary result, or oRow.Item throws ArgumentException.
                oCmdCSM = New SmartCommand("Exec pfICenterSyncAcCSMiCenterUploadInsert @DocumentNo#s, @CardID#s, @DocumentDate#d, @SalesPerson#s, @Area#s, @ShipVia#s, @ShipAttention#s, @ShipAddress1#s, @ShipAddress2#s, @ShipAddress3#s, @ShipAddress4#s, @ShipTel1#s, @ShipTel2#s, @Amount#n, @Discount#n, @Tax#n, @Remark#s, @JobNo#s, @ControlAccount#s, @ControlDepartment#s, @DiscountAccount#s, @DiscountDepartment#s, @TaxAccount#s, @TaxDepartment#s, @TrxDate#d, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Counter#s, @Mirror_Front#s, @Mirror_Side1#s, @Mirror_Side2#s, @Mirror_Side3#s, @Mirror_Back#s, @Mirror_7Half#s, @Mirror_Other#s, @Install_Front_By#s, @Install_Side1_By#s, @Install_Side2_By#s, @Install_Side3_By#s, @Install_Back_By#s, @Install_7Half_By#s, @Install_Other_By#s, @Mechanic#s, @NewMileage#n, @LastMileage#n, @SalesOrder#s, @Package#s, @Card#n, @CardAccount#s, @BankCharges#n, @BankChargesAcc#s, @Cash#n, @Other#n, @OtherAccount#s, @DepositDate#d, @ReceiptNo#s, @Deposit#n, @CashDepartment#s, @CashRemark#s, @CardDepartment#s, @CardRemark#s, @OtherDepartment#s, @OtherRemark#s, @BankChargesDept#s, @BankChargesRemark#s, @ServiceID#s, @ServiceDesc#s, @TableNo#s, @POSCash#n, @Terminal#s, @Cashier#s, @TotalQty#n, @IsHold#s, @Tax1#n, @Tax1Account#s, @Tax1Department#s, @BankChargesType#s, @ReceiptType#s, @AllowPoint#s, @Point1#n, @Point2#n, @Point3#n, @PointMethod#s, @CollectionDate#d, @Points#n, @PointAmount#n, @Currency#s, @ExchangeRate#n, @IsPOS#s, @ExcludeDiscount#s, @Void#s, @CreditTermLogin#s, @ControlComm#n, @CardComm#n, @OtherComm#n, @Change#n, @OtherBalAcc#s, @OtherBalDept#s, @VatDate#d, @VatTrxDate#d, @IsEnableVat#s, @IsVatInclude#s, @VatType#s, @VatRate#n, @ApprovalCode#s, @CardType#s, @SupervisorLogin#s, @DocumentTime#t, @CardNo#s, @OtherBalance#n, @Point4#n, @VoidLogin#s, @DiscountLogin#s, @HandPhone#s, @VoucherAccount#s, @VoucherDepartment#s, @Voucher#n, @VoucherRemark#s, @CouponAccount#s, @CouponDepartment#s, @Coupon#n, @CouponRemark#s, @IsMemDay#s, @IsMemBonus#s, @sAllowGST#s, @fGSTAmt#n, @fGSTRate#n, @GSTAcc#s, @GSTDept#s, @DeleteLogin#s, @fLocalGSTAmt#n, @IsOnlineVOC#s, @IsRoundCents#s, @RoundAmt#n, @RoundDept#s, @RoundAcc#s, @RefundReceiptNo#s, @IsGstReg#s, @IsGstPrice#s, @CentsAdj#n, @LocalCentsAdj#n, @fGstAdj#n, @fLocalGstAdj#n, @IsIntegrate#s, @DepositNo#s, @IsCheque#s, @IsExportCSV#s, @fGSTAmtExc#n, @fLocalGSTAmtExc#n, @IsImpExp#s, @IsCapGoods#s, @Tax1fGSTAmt#n, @Tax1WGST#n, @Tax1WOGST#n, @IsTax1CompoundTax#s, @Tax1AcGstTaxCode#s")

                ' Text columns pass through ToString, so a DBNull becomes an empty string. Number
                ' and date columns go through Convert, which throws on DBNull, so the summary
                ' query must return values for all of them.
                With oCmdCSM
                    .SetParameter("DocumentNo", oRow.Item("DocumentNo").ToString)
                    .SetParameter("CardID", oRow.Item("CardID").ToString)
                    .SetParameter("DocumentDate", Convert.ToDateTime(oRow.Item("DocumentDate")))
                    .SetParameter("SalesPerson", oRow.Item("SalesPerson").ToString)
                    .SetParameter("Area", oRow.Item("Area").ToString)
                    .SetParameter("ShipVia", oRow.Item("ShipVia").ToString)
                    .SetParameter("ShipAttention", oRow.Item("ShipAttention").ToString)
                    .SetParameter("ShipAddress1", oRow.Item("ShipAddress1").ToString)
                    .SetParameter("ShipAddress2", oRow.Item("ShipAddress2").ToString)
                    .SetParameter("ShipAddress3", oRow.Item("ShipAddress3").ToString)
                    .SetParameter("ShipAddress4", oRow.Item("ShipAddress4").ToString)
                    .SetParameter("ShipTel1", oRow.Item("ShipTel1").ToString)
                    .SetParameter("ShipTel2", oRow.Item("ShipTel2").ToString)
                    .SetParameter("Amount", Convert.ToDecimal(oRow.Item("Amount")))
                    .SetParameter("Discount", Convert.ToDecimal(oRow.Item("Discount")))
                    .SetParameter("Tax", Convert.ToDecimal(oRow.Item("Tax")))
                    .SetParameter("Remark", oRow.Item("Remark").ToString)
                    .SetParameter("JobNo", oRow.Item("JobNo").ToString)
                    .SetParameter("ControlAccount", oRow.Item("ControlAccount").ToString)
                    .SetParameter("ControlDepartment", oRow.Item("ControlDepartment").ToString)
                    .SetParameter("DiscountAccount", oRow.Item("DiscountAccount").ToString)
                    .SetParameter("DiscountDepartment", oRow.Item("DiscountDepartment").ToString)
                    .SetParameter("TaxAccount", oRow.Item("TaxAccount").ToString)
                    .SetParameter("TaxDepartment", oRow.Item("TaxDepartment").ToString)
                    .SetParameter("TrxDate", Convert.ToDateTime(oRow.Item("TrxDate")))
                    .SetParameter("CreateBy", oRow.Item("CreateBy").ToString)
                    .SetParameter("CreateDate", Convert.ToDateTime(oRow.Item("CreateDate")))
                    .SetParameter("EditBy", oRow.Item("EditBy").ToString)
                    .SetParameter("EditDate", Convert.ToDateTime(oRow.Item("EditDate")))
                    .SetParameter("Counter", oRow.Item("Counter").ToString)
                    .SetParameter("Mirror_Front", oRow.Item("Mirror_Front").ToString)
                    .SetParameter("Mirror_Side1", oRow.Item("Mirror_Side1").ToString)
                    .SetParameter("Mirror_Side2", oRow.Item("Mirror_Side2").ToString)
                    .SetParameter("Mirror_Side3", oRow.Item("Mirror_Side3").ToString)
                    .SetParameter("Mirror_Back", oRow.Item("Mirror_Back").ToString)
                    .SetParameter("Mirror_7Half", oRow.Item("Mirror_7Half").ToString)
                    .SetParameter("Mirror_Other", oRow.Item("Mirror_Other").ToString)
                    .SetParameter("Install_Front_By", oRow.Item("Install_Front_By").ToString)
                    .SetParameter("Install_Side1_By", oRow.Item("Install_Side1_By").ToString)
                    .SetParameter("Install_Side2_By", oRow.Item("Install_Side2_By").ToString)
                    .SetParameter("Install_Side3_By", oRow.Item("Install_Side3_By").ToString)
                    .SetParameter("Install_Back_By", oRow.Item("Install_Back_By").ToString)
                    .SetParameter("Install_7Half_By", oRow.Item("Install_7Half_By").ToString)
                    .SetParameter("Install_Other_By", oRow.Item("Install_Other_By").ToString)
                    .SetParameter("Mechanic", oRow.Item("Mechanic").ToString)
                    ' If the mileage column holds a fractional number, Convert.ToInt32 rounds it
                    ' to the nearest whole number, with halves going to the even neighbour. For
                    ' example, 12345.5 becomes 12346 and 12344.5 becomes 12344.
                    .SetParameter("NewMileage", Convert.ToInt32(oRow.Item("NewMileage")))
                    .SetParameter("LastMileage", Convert.ToInt32(oRow.Item("LastMileage")))
                    .SetParameter("SalesOrder", oRow.Item("SalesOrder").ToString)
                    .SetParameter("Package", oRow.Item("Package").ToString)
                    .SetParameter("Card", Convert.ToDecimal(oRow.Item("Card")))
                    .SetParameter("CardAccount", oRow.Item("CardAccount").ToString)
                    .SetParameter("BankCharges", Convert.ToDecimal(oRow.Item("BankCharges")))
                    .SetParameter("BankChargesAcc", oRow.Item("BankChargesAcc").ToString)
                    .SetParameter("Cash", Convert.ToDecimal(oRow.Item("Cash")))
                    .SetParameter("Other", Convert.ToDecimal(oRow.Item("Other")))
                    .SetParameter("OtherAccount", oRow.Item("OtherAccount").ToString)
                    .SetParameter("DepositDate", Convert.ToDateTime(oRow.Item("DepositDate")))
                    .SetParameter("ReceiptNo", oRow.Item("ReceiptNo").ToString)
                    .SetParameter("Deposit", Convert.ToDecimal(oRow.Item("Deposit")))
                    .SetParameter("CashDepartment", oRow.Item("CashDepartment").ToString)
                    .SetParameter("CashRemark", oRow.Item("CashRemark").ToString)
                    .SetParameter("CardDepartment", oRow.Item("CardDepartment").ToString)
                    .SetParameter("CardRemark", oRow.Item("CardRemark").ToString)
                    .SetParameter("OtherDepartment", oRow.Item("OtherDepartment").ToString)
                    .SetParameter("OtherRemark", oRow.Item("OtherRemark").ToString)
                    .SetParameter("BankChargesDept", oRow.Item("BankChargesDept").ToString)
                    .SetParameter("BankChargesRemark", oRow.Item("BankChargesRemark").ToString)
                    .SetParameter("ServiceID", oRow.Item("ServiceID").ToString)
                    .SetParameter("ServiceDesc", oRow.Item("ServiceDesc").ToString)
                    .SetParameter("TableNo", oRow.Item("TableNo").ToString)
                    .SetParameter("POSCash", Convert.ToDecimal(oRow.Item("POSCash")))
                    .SetParameter("Terminal", oRow.Item("Terminal").ToString)
                    .SetParameter("Cashier", oRow.Item("Cashier").ToString)
                    .SetParameter("TotalQty", Convert.ToDecimal(oRow.Item("TotalQty")))
                    .SetParameter("IsHold", oRow.Item("IsHold").ToString)
                    .SetParameter("Tax1", Convert.ToDecimal(oRow.Item("Tax1")))
                    .SetParameter("Tax1Account", oRow.Item("Tax1Account").ToString)
                    .SetParameter("Tax1Department", oRow.Item("Tax1Department").ToString)
                    .SetParameter("BankChargesType", oRow.Item("BankChargesType").ToString)
                    .SetParameter("ReceiptType", oRow.Item("ReceiptType").ToString)
                    .SetParameter("AllowPoint", oRow.Item("AllowPoint").ToString)
                    .SetParameter("Point1", Convert.ToDecimal(oRow.Item("Point1")))
                    .SetParameter("Point2", Convert.ToDecimal(oRow.Item("Point2")))
                    .SetParameter("Point3", Convert.ToDecimal(oRow.Item("Point3")))
                    .SetParameter("PointMethod", oRow.Item("PointMethod").ToString)
                    .SetParameter("CollectionDate", Convert.ToDateTime(oRow.Item("CollectionDate")))
                    .SetParameter("Points", Convert.ToDecimal(oRow.Item("Points")))
                    .SetParameter("PointAmount", Convert.ToDecimal(oRow.Item("PointAmount")))
                    .SetParameter("Currency", oRow.Item("Currency").ToString)
                    .SetParameter("ExchangeRate", Convert.ToDecimal(oRow.Item("ExchangeRate")))
                    .SetParameter("IsPOS", oRow.Item("IsPOS").ToString)
                    .SetParameter("ExcludeDiscount", oRow.Item("ExcludeDiscount").ToString)
                    .SetParameter("Void", oRow.Item("Void").ToString)
                    .SetParameter("CreditTermLogin", oRow.Item("CreditTermLogin").ToString)
                    .SetParameter("ControlComm", oRow.Item("ControlComm").ToString)
                    .SetParameter("CardComm", oRow.Item("CardComm").ToString)
                    .SetParameter("OtherComm", oRow.Item("OtherComm").ToString)
                    .SetParameter("Change", Convert.ToDecimal(oRow.Item("Change")))
                    .SetParameter("OtherBalAcc", oRow.Item("OtherBalAcc").ToString)
                    .SetParameter("OtherBalDept", oRow.Item("OtherBalDept").ToString)
                    .SetParameter("VatDate", Convert.ToDateTime(oRow.Item("VatDate")))
                    .SetParameter("VatTrxDate", Convert.ToDateTime(oRow.Item("VatTrxDate")))
                    .SetParameter("IsEnableVat", oRow.Item("IsEnableVat").ToString)
                    .SetParameter("IsVatInclude", oRow.Item("IsVatInclude").ToString)
                    .SetParameter("VatType", oRow.Item("VatType").ToString)
                    .SetParameter("VatRate", oRow.Item("VatRate").ToString)
                    .SetParameter("ApprovalCode", oRow.Item("ApprovalCode").ToString)
                    .SetParameter("CardType", oRow.Item("CardType").ToString)
                    .SetParameter("SupervisorLogin", oRow.Item("SupervisorLogin").ToString)
                    .SetParameter("DocumentTime", Convert.ToDateTime(oRow.Item("DocumentTime")))
                    .SetParameter("CardNo", oRow.Item("CardNo").ToString)
                    .SetParameter("OtherBalance", Convert.ToDecimal(oRow.Item("OtherBalance")))
                    .SetParameter("Point4", Convert.ToDecimal(oRow.Item("Point4")))
                    .SetParameter("VoidLogin", oRow.Item("VoidLogin").ToString)
                    .SetParameter("DiscountLogin", oRow.Item("DiscountLogin").ToString)
                    .SetParameter("HandPhone", oRow.Item("HandPhone").ToString)
                    .SetParameter("VoucherAccount", oRow.Item("VoucherAccount").ToString)
                    .SetParameter("VoucherDepartment", oRow.Item("VoucherDepartment").ToString)
                    .SetParameter("Voucher", Convert.ToDecimal(oRow.Item("Voucher")))
                    .SetParameter("VoucherRemark", oRow.Item("VoucherRemark").ToString)
                    .SetParameter("CouponAccount", oRow.Item("CouponAccount").ToString)
                    .SetParameter("CouponDepartment", oRow.Item("CouponDepartment").ToString)
                    .SetParameter("Coupon", Convert.ToDecimal(oRow.Item("Coupon")))
                    .SetParameter("CouponRemark", oRow.Item("CouponRemark").ToString)
                    .SetParameter("IsMemDay", oRow.Item("IsMemDay").ToString)
                    .SetParameter("IsMemBonus", oRow.Item("IsMemBonus").ToString)
                    .SetParameter("sAllowGST", oRow.Item("sAllowGST").ToString)
                    .SetParameter("fGSTAmt", Convert.ToDecimal(oRow.Item("fGSTAmt")))
                    .SetParameter("fGSTRate", Convert.ToDecimal(oRow.Item("fGSTRate")))
                    .SetParameter("GSTAcc", oRow.Item("GSTAcc").ToString)
                    .SetParameter("GSTDept", oRow.Item("GSTDept").ToString)
                    .SetParameter("DeleteLogin", oRow.Item("DeleteLogin").ToString)
                    .SetParameter("fLocalGSTAmt", Convert.ToDecimal(oRow.Item("fLocalGSTAmt")))
                    .SetParameter("IsOnlineVOC", oRow.Item("IsOnlineVOC").ToString)
                    .SetParameter("IsRoundCents", oRow.Item("IsRoundCents").ToString)
                    .SetParameter("RoundAmt", Convert.ToDecimal(oRow.Item("RoundAmt")))
                    .SetParameter("RoundDept", oRow.Item("RoundDept").ToString)
                    .SetParameter("RoundAcc", oRow.Item("RoundAcc").ToString)
                    .SetParameter("RefundReceiptNo", oRow.Item("RefundReceiptNo").ToString)
                    .SetParameter("IsGstReg", oRow.Item("IsGstReg").ToString)
                    .SetParameter("IsGstPrice", oRow.Item("IsGstPrice").ToString)
                    .SetParameter("CentsAdj", Convert.ToDecimal(oRow.Item("CentsAdj")))
                    .SetParameter("LocalCentsAdj", Convert.ToDecimal(oRow.Item("LocalCentsAdj")))
                    .SetParameter("fGstAdj", Convert.ToDecimal(oRow.Item("fGstAdj")))
                    .SetParameter("fLocalGstAdj", Convert.ToDecimal(oRow.Item("fLocalGstAdj")))
                    .SetParameter("IsIntegrate", oRow.Item("IsIntegrate").ToString)
                    .SetParameter("DepositNo", oRow.Item("DepositNo").ToString)
                    .SetParameter("IsCheque", oRow.Item("IsCheque").ToString)
                    .SetParameter("IsExportCSV", oRow.Item("IsExportCSV").ToString)
                    .SetParameter("fGSTAmtExc", Convert.ToDecimal(oRow.Item("fGSTAmtExc")))
                    .SetParameter("fLocalGSTAmtExc", Convert.ToDecimal(oRow.Item("fLocalGSTAmtExc")))
                    .SetParameter("IsImpExp", oRow.Item("IsImpExp").ToString)
                    .SetParameter("IsCapGoods", oRow.Item("IsCapGoods").ToString)
                    .SetParameter("Tax1fGSTAmt", Convert.ToDecimal(oRow.Item("Tax1fGSTAmt")))
                    .SetParameter("Tax1WGST", Convert.ToDecimal(oRow.Item("Tax1WGST")))
                    .SetParameter("Tax1WOGST", Convert.ToDecimal(oRow.Item("Tax1WOGST")))
                    .SetParameter("IsTax1CompoundTax", oRow.Item("IsTax1CompoundTax").ToString)
                    .SetParameter("Tax1AcGstTaxCode", oRow.Item("Tax1AcGstTaxCode").ToString)
                End With

                ' The statement string from GenerateScript is appended, not executed, so nothing
                ' reaches the database until the whole day has been built.
                StrBdr.AppendLine(oCmdCSM.GenerateScript(oCmdCSM.SQL))

                oCmdCSM = Nothing
            Next

            ' The confirm query takes only the day and location, so it runs once, after the
            ' headers. Each row it returns is tied through RefNo to the last header, the one the
            ' upload check below looks up.
            Dim dtCSMConfirm As DataTable = cmdConfirm.ExecuteDataTable(eRscMaster)
            ' One confirm statement is built per returned row, with the fixed user 'i-Center', the
            ' current time and Stamp 0. CreateDate and EditDate come from two separate Now calls,
            ' so the two can differ by a few ticks.
            For Each oRowCSMConfirm As DataRow In dtCSMConfirm.Rows
                Dim oCmdCSMConfirm As SmartCommand = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmConfirm @DocumentNo#s, @RefNo#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n")
                With oCmdCSMConfirm
                    .SetParameter("DocumentNo", oRowCSMConfirm("DocumentNo").ToString)
                    ' RefNo is the same for every confirm row of the day. For example, with
                    ' headers D1 and D2 scripted in that order, all confirm rows get RefNo D2.
                    .SetParameter("RefNo", strDocNo)
                    .SetParameter("CreateBy", "i-Center")
                    .SetParameter("CreateDate", Now)
                    .SetParameter("EditBy", "i-Center")
                    .SetParameter("EditDate", Now)
                    .SetParameter("Stamp", 0)
                End With
                ' This only builds the script. StrBdr2 runs after the upload check, through a
                ' SmartCommand, outside the SmartSQL batch and its transaction.
                StrBdr2.AppendLine(oCmdCSMConfirm.GenerateScript(oCmdCSMConfirm.SQL))
                oCmdCSMConfirm = Nothing
            Next

            ' Detail rows are scripted after the headers and before the payments, so inside the
            ' batch every detail insert comes after the header inserts.
            Dim dtCSD As DataTable = cmdCSDSummary.ExecuteDataTable(eRscMaster)
            For Each oRow As DataRow In dtCSD.Rows
                Dim oCmdCSD As SmartCommand
                oCmdCSD = New SmartCommand("Exec pfICenterSyncAcCSDiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @StockID#s, @Qty#n, @Cost#n, @Price#n, @Discount#n, @Notes#s, @Account#s, @Department#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Discount1#n, @Discount2#n, @CalTax#n, @Mechanic1#s, @Commission1#n, @Mechanic2#s, @Commission2#n, @UOM#s, @BaseUom#s, @Operator#s, @Conversion_Rate#n, @UomQty#n, @MatchType#s, @MatchDocument#s, @Item#n, @JobNo#s, @FOC#s, @StkPoint1#n, @StkPoint2#n, @StkPoint3#n, @StkPointMethod#s, @IsWeight#s, @MixID#s, @BatchNo#s, @ExpiryDate#d, @IsPwp#s, @IsFreeOne#s, @MinPriceLogin#s, @PriceCommissionRate#n, @TradeIn#s, @RefNo#s, @Brand#s, @ItemCardComm#n, @OriginalCost#n, @ISBN#s, @StkCurrency#s, @StkRate#n, @ForeignPrice#n, @GWeight#n, @ItemAmount#n, @ItemTotal#n, @NegativeQtyLogin#s, @RHeight#n, @RWidth#n, @RPrice#n, @RSquare#s, @StkPoint4#n, @StkPoints#n, @StkPointAmt#n, @IsWeightItem#s, @IsVoid#s, @Package#s, @PackageItemNo#n, @DiscountLogin#s, @recno#s, @FirstCost#n, @RowNo#n, @MinimumPrice#n, @PromoType#s, @SmCode#s, @IsMemDisc#s, @BonusRate#n, @fGSTAmt#n, @sIsGSTCom#s, @ChgPriceLogin#s, @MaxDiscPercD#n, @SuperDiscount#n, @SuperDiscountPerc#n, @fLocalGSTAmt#n, @MaxDiscD#n, @GSTAccD#s, @GSTRateD#n, @GSTDeptD#s, @PriceInput#n, @PriceWGST#n, @PriceWOGST#n, @DiscWGST#n, @DiscWOGST#n, @ItemTotalWGST#n, @IsZeroPriceTradeIn#s, @IsSerialNoFrTradeIn#s, @sIsGSTItem#s, @AcGstTaxCode#s, @IsGSTTaxExc#s")
                With oCmdCSD
                    .SetParameter("DocumentNo", oRow.Item("DocumentNo").ToString)
                    .SetParameter("ItemNo", Convert.ToDecimal(oRow.Item("ItemNo")))
                    .SetParameter("StockID", oRow.Item("StockID").ToString)
                    .SetParameter("Qty", Convert.ToDecimal(oRow.Item("Qty")))
                    .SetParameter("Cost", Convert.ToDecimal(oRow.Item("Cost")))
                    .SetParameter("Price", Convert.ToDecimal(oRow.Item("Price")))
                    .SetParameter("Discount", Convert.ToDecimal(oRow.Item("Discount")))
                    .SetParameter("Notes", oRow.Item("Notes").ToString)
                    .SetParameter("Account", oRow.Item("Account").ToString)
                    .SetParameter("Department", oRow.Item("Department").ToString)
                    .SetParameter("CreateBy", oRow.Item("CreateBy").ToString)
                    .SetParameter("CreateDate", Convert.ToDateTime(oRow.Item("CreateDate")))
                    .SetParameter("EditBy", oRow.Item("EditBy").ToString)
                    .SetParameter("EditDate", Convert.ToDateTime(oRow.Item("EditDate")))
                    .SetParameter("Discount1", Convert.ToDecimal(oRow.Item("Discount1")))
                    .SetParameter("Discount2", Convert.ToDecimal(oRow.Item("Discount2")))
                    .SetParameter("CalTax", Convert.ToDecimal(oRow.Item("CalTax")))
                    .SetParameter("Mechanic1", oRow.Item("Mechanic1").ToString)
                    .SetParameter("Commission1", Convert.ToDecimal(oRow.Item("Commission1")))
                    .SetParameter("Mechanic2", oRow.Item("Mechanic2").ToString)
                    .SetParameter("Commission2", Convert.ToDecimal(oRow.Item("Commission2")))
                    .SetParameter("UOM", oRow.Item("UOM").ToString)
                    .SetParameter("BaseUom", oRow.Item("BaseUom").ToString)
                    .SetParameter("Operator", oRow.Item("Operator").ToString)
                    .SetParameter("Conversion_Rate", Convert.ToDecimal(oRow.Item("Conversion_Rate")))
                    .SetParameter("UomQty", Convert.ToDecimal(oRow.Item("UomQty")))
                    .SetParameter("MatchType", oRow.Item("MatchType").ToString)
                    .SetParameter("MatchDocument", oRow.Item("MatchDocument").ToString)
                    .SetParameter("Item", Convert.ToDecimal(oRow.Item("Item")))
                    .SetParameter("JobNo", oRow.Item("JobNo").ToString)
                    .SetParameter("FOC", oRow.Item("FOC").ToString)
                    .SetParameter("StkPoint1", Convert.ToDecimal(oRow.Item("StkPoint1")))
                    .SetParameter("StkPoint2", Convert.ToDecimal(oRow.Item("StkPoint2")))
                    .SetParameter("StkPoint3", Convert.ToDecimal(oRow.Item("StkPoint3")))
                    .SetParameter("StkPointMethod", oRow.Item("StkPointMethod").ToString)
                    .SetParameter("IsWeight", oRow.Item("IsWeight").ToString)
                    .SetParameter("MixID", oRow.Item("MixID").ToString)
                    .SetParameter("BatchNo", oRow.Item("BatchNo").ToString)
                    ' Convert.ToDateTime throws on DBNull, so the detail query must return an
                    ' ExpiryDate for every row.
                    .SetParameter("ExpiryDate", Convert.ToDateTime(oRow.Item("ExpiryDate")))
                    .SetParameter("IsPwp", oRow.Item("IsPwp").ToString)
                    .SetParameter("IsFreeOne", oRow.Item("IsFreeOne").ToString)
                    .SetParameter("MinPriceLogin", oRow.Item("MinPriceLogin").ToString)
                    .SetParameter("PriceCommissionRate", Convert.ToDecimal(oRow.Item("PriceCommissionRate")))
                    .SetParameter("TradeIn", oRow.Item("TradeIn").ToString)
                    .SetParameter("RefNo", oRow.Item("RefNo").ToString)
                    .SetParameter("Brand", oRow.Item("Brand").ToString)
                    .SetParameter("ItemCardComm", Convert.ToDecimal(oRow.Item("ItemCardComm")))
                    .SetParameter("OriginalCost", Convert.ToDecimal(oRow.Item("OriginalCost")))
                    .SetParameter("ISBN", oRow.Item("ISBN").ToString)
                    .SetParameter("StkCurrency", oRow.Item("StkCurrency").ToString)
                    .SetParameter("StkRate", Convert.ToDecimal(oRow.Item("StkRate")))
                    .SetParameter("ForeignPrice", Convert.ToDecimal(oRow.Item("ForeignPrice")))
                    .SetParameter("GWeight", Convert.ToDecimal(oRow.Item("GWeight")))
                    .SetParameter("ItemAmount", Convert.ToDecimal(oRow.Item("ItemAmount")))
                    .SetParameter("ItemTotal", Convert.ToDecimal(oRow.Item("ItemTotal")))
                    .SetParameter("NegativeQtyLogin", oRow.Item("NegativeQtyLogin").ToString)
                    .SetParameter("RHeight", Convert.ToDecimal(oRow.Item("RHeight")))
                    .SetParameter("RWidth", Convert.ToDecimal(oRow.Item("RWidth")))
                    .SetParameter("RPrice", Convert.ToDecimal(oRow.Item("RPrice")))
                    .SetParameter("RSquare", oRow.Item("RSquare").ToString)
                    .SetParameter("StkPoint4", Convert.ToDecimal(oRow.Item("StkPoint4")))
                    .SetParameter("StkPoints", Convert.ToDecimal(oRow.Item("StkPoints")))
                    .SetParameter("StkPointAmt", Convert.ToDecimal(oRow.Item("StkPointAmt")))
                    .SetParameter("IsWeightItem", oRow.Item("IsWeightItem").ToString)
                    .SetParameter("IsVoid", oRow.Item("IsVoid").ToString)
                    .SetParameter("Package", oRow.Item("Package").ToString)
                    .SetParameter("PackageItemNo", Convert.ToDecimal(oRow.Item("PackageItemNo")))
                    .SetParameter("DiscountLogin", oRow.Item("DiscountLogin").ToString)
                    ' RecNo falls back to the row's ItemNo when it is blank; a DBNull also reads
                    ' as blank here. For example, an empty RecNo with ItemNo 4 sends the text of
                    ' ItemNo, "4" for an integer column, while RecNo "A7" is sent unchanged.
                    If oRow.Item("RecNo").ToString = String.Empty Then
                        .SetParameter("RecNo", oRow.Item("ItemNo").ToString)
                    Else
                        .SetParameter("RecNo", oRow.Item("RecNo").ToString)
                    End If
                    .SetParameter("FirstCost", Convert.ToDecimal(oRow.Item("FirstCost")))
                    .SetParameter("RowNo", Convert.ToDecimal(oRow.Item("RowNo")))
                    .SetParameter("MinimumPrice", Convert.ToDecimal(oRow.Item("MinimumPrice")))
                    .SetParameter("PromoType", oRow.Item("PromoType").ToString)
                    .SetParameter("SmCode", oRow.Item("SmCode").ToString)
                    .SetParameter("IsMemDisc", oRow.Item("IsMemDisc").ToString)
                    .SetParameter("BonusRate", Convert.ToDecimal(oRow.Item("BonusRate")))
                    .SetParameter("fGSTAmt", Convert.ToDecimal(oRow.Item("fGSTAmt")))
                    .SetParameter("sIsGSTCom", oRow.Item("sIsGSTCom").ToString)
                    .SetParameter("ChgPriceLogin", oRow.Item("ChgPriceLogin").ToString)
                    .SetParameter("MaxDiscPercD", Convert.ToDecimal(oRow.Item("MaxDiscPercD")))
                    .SetParameter("SuperDiscount", Convert.ToDecimal(oRow.Item("SuperDiscount")))
                    .SetParameter("SuperDiscountPerc", Convert.ToDecimal(oRow.Item("SuperDiscountPerc")))
                    .SetParameter("fLocalGSTAmt", Convert.ToDecimal(oRow.Item("fLocalGSTAmt")))
                    .SetParameter("MaxDiscD", Convert.ToDecimal(oRow.Item("MaxDiscD")))
                    .SetParameter("GSTAccD", oRow.Item("GSTAccD").ToString)
                    .SetParameter("GSTRateD", Convert.ToDecimal(oRow.Item("GSTRateD")))
                    .SetParameter("GSTDeptD", oRow.Item("GSTDeptD").ToString)
                    .SetParameter("PriceInput", Convert.ToDecimal(oRow.Item("PriceInput")))
                    .SetParameter("PriceWGST", Convert.ToDecimal(oRow.Item("PriceWGST")))
                    .SetParameter("PriceWOGST", Convert.ToDecimal(oRow.Item("PriceWOGST")))
                    .SetParameter("DiscWGST", Convert.ToDecimal(oRow.Item("DiscWGST")))
                    .SetParameter("DiscWOGST", Convert.ToDecimal(oRow.Item("DiscWOGST")))
                    .SetParameter("ItemTotalWGST", Convert.ToDecimal(oRow.Item("ItemTotalWGST")))
                    .SetParameter("IsZeroPriceTradeIn", oRow.Item("IsZeroPriceTradeIn").ToString)
                    .SetParameter("IsSerialNoFrTradeIn", oRow.Item("IsSerialNoFrTradeIn").ToString)
                    .SetParameter("sIsGSTItem", oRow.Item("sIsGSTItem").ToString)
                    .SetParameter("AcGstTaxCode", oRow.Item("AcGstTaxCode").ToString)
                    .SetParameter("IsGSTTaxExc", oRow.Item("IsGSTTaxExc").ToString)
                End With
                StrBdr.AppendLine(oCmdCSD.GenerateScript(oCmdCSD.SQL))
                oCmdCSD = Nothing
            Next

            ' Payment rows make up the last part of the batch. Each one carries its AcPaymentCode
            ' and GLCode through to the upload insert.
            Dim dtCSMPayment As DataTable = cmdCSMPaymentSummary.ExecuteDataTable(eRscMaster)
            For Each oRow As DataRow In dtCSMPayment.Rows
                Dim oCmdCSMPayment As SmartCommand
                oCmdCSMPayment = New SmartCommand("Exec pfICenterSyncAcCSMPaymentiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @AcPaymentCode#s, @Amount#n, @CardNo#s, @ApprovalCode#s, @BankCharges#n, @BankName#s, @CardName#s, @PaymentType#s, @GLCode#s")
                With oCmdCSMPayment
                    .SetParameter("DocumentNo", oRow.Item("DocumentNo").ToString)
                    ' ItemNo is passed here as text, whereas the detail rows send ItemNo through
                    ' Convert.ToDecimal.
                    .SetParameter("ItemNo", oRow.Item("ItemNo").ToString)
                    .SetParameter("AcPaymentCode", oRow.Item("AcPaymentCode").ToString)
                    ' Amount and BankCharges go through ToString before Convert.ToDecimal, which
                    ' parses the text using the current culture. A DBNull becomes an empty string,
                    ' and parsing that throws a FormatException that nothing here catches.
                    .SetParameter("Amount", Convert.ToDecimal(oRow.Item("Amount").ToString))
                    .SetParameter("CardNo", oRow.Item("CardNo").ToString)
                    .SetParameter("ApprovalCode", oRow.Item("ApprovalCode").ToString)
                    .SetParameter("BankCharges", Convert.ToDecimal(oRow.Item("BankCharges").ToString))
                    .SetParameter("BankName", oRow.Item("BankName").ToString)
                    .SetParameter("CardName", oRow.Item("CardName").ToString)
                    .SetParameter("PaymentType", oRow.Item("PaymentType").ToString)
                    .SetParameter("GLCode", oRow.Item("GLCode").ToString)
                End With
                ' Payment statements go into StrBdr, inside the same transaction as the headers
                ' and details, not into StrBdr2.
                StrBdr.AppendLine(oCmdCSMPayment.GenerateScript(oCmdCSMPayment.SQL))
                oCmdCSMPayment = Nothing
            Next
            ' Closes the transaction opened before the header loop. With no headers there was no
            ' BEGIN TRAN, so no COMMIT is added.
            If dtCSM.Rows.Count > 0 Then
                StrBdr.AppendLine("COMMIT")
            End If

            ' sqlCmd is given no connection here. It only carries the batch text and the timeout
            ' to SmartSQLClient.Instance.ExecuteNonQuery, which returns any failures as a message
            ' list.
            Try
                Dim sqlCmd As New SqlCommand
                With sqlCmd
                    .CommandType = CommandType.Text
                    ' Using disposes the command when the block ends, and also when an exception
                    ' leaves it.
                    Using (sqlCmd)
                        .CommandText = StrBdr.ToString
                        .CommandTimeout = 60000
                        ' The batch runs only when this day's reads recorded no error, and its
                        ' errors are added to eRscMaster, after the earlier days' errors.
                        ' CommandTimeout is in seconds, so 60000 allows the batch about 16.7 hours
                        ' (60000 / 3600) before ADO.NET gives up.
                        If eRscMaster.Count = intErrStart Then
                            ' The whole day's script runs in one call, so SQL Server receives the
                            ' header, detail and payment inserts and the COMMIT as a single batch.
                            Dim eRscSQL As SmartAccLibrary.SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(sqlCmd)
                            ' SmartSQL's errors are added to eRscMaster as one entry of combined
                            ' text. That raises the count above intErrStart, which blocks the
                            ' confirm and IsSync steps below.
                            If eRscSQL.Count > 0 Then eRscMaster.Add(eRscSQL.Text)
                        End If
                    End Using
                End With
            Catch ex As Exception
                ' An exception here, such as a timeout, is recorded instead of raised. The rest of
                ' this day is then skipped by the error-count tests, and the loop goes on to the
                ' next day.
                eRscMaster.Add("Unable to insert record to SmartSQL." & vbCrLf & ex.ToString)
            End Try

            ' Set only when the upload check finds the header, so IsSync is never set for a day
            ' whose last header is missing from AcCSMiCenterUpload.
            Dim bConfirmInserted As Boolean = False
            Try
                ' Skipped when this day already has errors, so a failed batch never has its
                ' confirm statements run.
                If eRscMaster.Count = intErrStart Then
                    Dim cmdUploadCheck As SmartSQLClientCommand = _
                        New SmartSQLClientCommand("Select 1 As rCount From AcCSMiCenterUpload Where DocumentNo=@DocumentNo#s")
                    ' Only the last header's DocumentNo is looked up. If no row comes back,
                    ' bConfirmInserted stays False, the confirm script does not run and the day
                    ' stays unsynced, with no error added.
                    cmdUploadCheck.SetParameter("DocumentNo", strDocNo)

                    Dim dtUploaded As DataTable = cmdUploadCheck.ExecuteDataTable(eRscMaster)

                    If dtUploaded.Rows.Count > 0 Then
                        bConfirmInserted = True
                        ' bConfirmInserted is set before the confirm script runs. A failure in
                        ' that script therefore shows only in the error count, which the IsSync
                        ' test also checks.
                        Dim cmdConfirmBatch As SmartCommand = New SmartCommand(StrBdr2.ToString)
                        cmdConfirmBatch.ExecuteNonQueryCommand(eRscMaster)
                    End If
                End If
            Catch ex As Exception
                ' This catch covers both the upload check and the confirm script. An exception
                ' from either raises the count, so IsSync stays unset.
                eRscMaster.Add("Unable to insert record to AcCsmConfirm." & vbCrLf & ex.ToString)
            End Try

            ' Both conditions are needed. The count test alone would pass for a day whose header
            ' was not found, and the flag alone would pass when the confirm script had failed.
            If eRscMaster.Count = intErrStart And bConfirmInserted = True Then
                Dim cmdUpdateProcess As New SmartCommand("Update AcConfirmSalesM Set IsSync='Y' WHERE AcConfirmSalesMID = @AcConfirmSalesMID#s")
                ' Marks only the AcConfirmSalesM row this day came from, by its AcConfirmSalesMID.
                ' An error from this update is added to eRscMaster, and the loop still goes on to
                ' the next day.
                cmdUpdateProcess.SetParameter("AcConfirmSalesMID", oRowM("AcConfirmSalesMID").ToString)
                cmdUpdateProcess.ExecuteNonQueryCommand(eRscMaster)
            End If
        Next

    End Sub


End Class
