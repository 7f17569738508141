Imports SmartAccLibrary
Imports DevExpress.XtraEditors
Imports System.Text

''' <summary>
''' Copies point-of-sale cash sales into the SQL database. The company settings choose one of four
''' posting routines, and after that PfPostICenterSalesUpload runs on the SQL side. Rows are read
''' through SmartCommand. Inserts are collected as script text and sent through SmartSQLClient as
''' one batch per date and location, or per document.
''' </summary>
Public Class SyncCashSales
    Inherits SmartSync

#Region "Enum"
    ''' <summary>
    ''' The settings are matched against these member names as text. The numbers 1 and 2 never take
    ''' part in the comparison.
    ''' </summary>
    Private Enum enumSmartSQLPostingAction
        ''' <summary>
        ''' AUTO selects the two routines that take their work from the to-confirm lists for this
        ''' company and client socket. Neither of them runs the IsSync update on AcConfirmSalesM, so
        ''' in auto mode nothing in this class marks a row as synced.
        ''' </summary>
        [AUTO] = 1
        ''' <summary>
        ''' MANUAL selects the two routines that walk AcConfirmSalesM batch rows and set IsSync='Y'
        ''' on each batch once its insert has gone through. DoInitSettings also assigns MANUAL for
        ''' any stored action text other than AUTO, so it is the fallback.
        ''' </summary>
        [MANUAL] = 2
    End Enum

    ''' <summary>
    ''' Like the action enum, this is chosen by comparing the setting with the member name, so
    ''' renaming a member changes which stored text selects it.
    ''' </summary>
    Private Enum enumSmartSQLPostingMethod
        ''' <summary>
        ''' SUMMARY leads to routines that read headers, lines and payments by date and location,
        ''' and that confirm every listed document against one summary header number rather than
        ''' against itself.
        ''' </summary>
        [SUMMARY] = 1
        ''' <summary>
        ''' DETAIL leads to routines that read lines and payments per DocumentNo, where each
        ''' document confirms itself. DoInitSettings assigns DETAIL for any stored method text other
        ''' than SUMMARY, so it is the fallback.
        ''' </summary>
        [DETAIL] = 2
    End Enum
#End Region

    ''' <summary>
    ''' These are set by DoInitSettings and read only by SynchronizeData to choose a routine.
    ''' </summary>
    Private FPostingAction As enumSmartSQLPostingAction
    ''' <summary>
    ''' Both fields belong to the instance, and SynchronizeData reloads them at the start of every
    ''' call. A change to the company settings therefore takes effect on the next call on the same
    ''' object, with no need to create a new one.
    ''' </summary>
    Private FPostingMethod As enumSmartSQLPostingMethod

    ''' <summary>
    ''' Only stores the flag in IsFreshDownloadAll on the base class. No data is read or written
    ''' until SynchronizeData is called.
    ''' </summary>
    Public Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub

    ''' <summary>
    ''' The entry point. Most database failures are added to eRscMaster. Exceptions outside the Try
    ''' blocks, such as a missing settings row or a null column value during conversion, leave this
    ''' method instead.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        ' This must run first, because the two posting fields are set only here. Before it runs
        ' both fields hold 0, which is neither enum member. The tests below would then treat 0 as
        ' not MANUAL and not SUMMARY, and pick the auto detail routine.
        Call DoInitSettings(eRscMaster)

        ' Only MANUAL is tested for the action and only SUMMARY for the method. Any other action
        ' takes the auto branch, and any other method takes the detail routine of that branch.
        If FPostingAction = enumSmartSQLPostingAction.MANUAL Then 'Manual
            ' The two tests are nested, so each call runs exactly one of the four routines and
            ' then the upload procedure. Manual with SUMMARY is the only path into
            ' DoManualPostingInSummary.
            If FPostingMethod = enumSmartSQLPostingMethod.SUMMARY Then
                ' Its batch list comes from pfSyncSQLAcConfirmSalesMSelect. Each batch's
                ' TransactionDate and AcLocationID then feed four date-and-location queries, for
                ' headers, lines, payments and documents to confirm.
                Call DoManualPostingInSummary(pbarMaster, eRscMaster)
            Else
                ' Uses the same AcConfirmSalesM batch list as the summary routine, but only the
                ' header query is keyed by date and location. Lines, payments and confirmation go
                ' per DocumentNo.
                Call DoManualPostingInDetail(pbarMaster, eRscMaster)
            End If
        Else 'Auto
            ' The auto side uses the same method test as the manual side, so any method other than
            ' SUMMARY ends in DoAutoPostingInDetail.
            If FPostingMethod = enumSmartSQLPostingMethod.SUMMARY Then
                ' Its outer list comes from pfSyncSQLPostSalesAcCsmToConfirmSelectAsSummary, whose
                ' rows carry DocumentDate rather than TransactionDate. Nothing is flagged on
                ' AcConfirmSalesM afterwards.
                Call DoAutoPostingInSummary(pbarMaster, eRscMaster)
            Else
                ' Reached when the action is not MANUAL and the method is not SUMMARY. Its outer
                ' list holds single documents from pfSyncSQLPostSalesAcCsmToConfirmSelect, and
                ' each row's DocumentNo drives one script.
                Call DoAutoPostingInDetail(pbarMaster, eRscMaster)
            End If
        End If

        'Call posting - PfPostICenterSalesUpload
        Try
            ' This runs after whichever posting routine ran, whatever messages that routine added.
            ' An exception thrown while a routine reads rows or builds its scripts is not caught
            ' there, so it leaves SynchronizeData before this point and the upload procedure is
            ' not called.
            Using objSQLCmd As New SqlClient.SqlCommand With {.CommandType = CommandType.Text}
                ' The Using block disposes the command when the block ends. This holds also when
                ' ExecuteNonQuery throws and control passes to the Catch below.
                With objSQLCmd
                    ' No arguments are passed. The call is therefore identical for all four
                    ' posting modes and takes nothing from this class's company, socket or dates.
                    .CommandText = "Exec PfPostICenterSalesUpload"
                    ' SqlCommand.CommandTimeout is in seconds, so 60000 means 1000 minutes, about
                    ' 16.7 hours, before the client gives up on the upload procedure.
                    .CommandTimeout = 60000
                    ' The errors this call returns are added to eRscMaster, after those the
                    ' posting routine added.
                    Dim eRscUpload As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(objSQLCmd)
                    ' The returned list goes in as a single entry through its Text, so several
                    ' upload errors reach eRscMaster as one message. An empty list adds nothing,
                    ' and the call then counts as clean.
                    If eRscUpload.Count > 0 Then eRscMaster.Add(eRscUpload.Text)
                End With
            End Using
        Catch ex As Exception
            ' ex.ToString includes the exception type, message and stack trace. Catching here
            ' keeps a failed upload call from throwing out of SynchronizeData.
            eRscMaster.Add("Error on PfPostICenterSalesUpload." & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the posting action and method for the current company into FPostingAction and
    ''' FPostingMethod. Every posting routine depends on these two fields.
    ''' </summary>
    Private Sub DoInitSettings(ByRef eRscMaster As SmartAccErrMsgList)
        ' One SmartCommand serves the single settings query and is not kept after this method
        ' returns.
        Dim objCmd As SmartCommand

        ' Both settings come from one row keyed by AcCompanyID. The column names selected here
        ' must match the names read from Rows(0) below, or the Item lookups throw.
        objCmd = New SmartCommand("Select SmartSQLPostingAction, SmartSQLPostingMethod From AcCompanySystemSetting Where AcCompanyID = @AcCompanyID#s")
        ' GetCompanyID comes from the base class. Each posting routine passes the same call to its
        ' own list query, so the settings and the posted data refer to the same company.
        objCmd.SetParameter("AcCompanyID", GetCompanyID)
        ' Only the first row is read below, so the query must return at least one row for this
        ' company. Otherwise Rows(0) throws, and because SynchronizeData calls this outside any
        ' Try, the whole sync stops before anything is posted. dtServerData is a base-class field
        ' that each posting routine overwrites, so the settings are copied into the two fields
        ' here and the table is not kept.
        dtServerData = objCmd.ExecuteDataTable(eRscMaster)

        ' The column is compared as text with the enum member name, not with its number. Only the
        ' exact text AUTO selects auto posting. Any other value, including 1, an empty string or
        ' DBNull (which ToString turns into an empty string), falls through to MANUAL.
        If dtServerData.Rows(0).Item("SmartSQLPostingAction").ToString = enumSmartSQLPostingAction.[AUTO].ToString Then
            ' Worked case: a stored AUTO takes this branch. Under the default binary string
            ' comparison of VB, auto, AUTO followed by a space, or the number 1 do not match, and
            ' they give MANUAL instead.
            FPostingAction = enumSmartSQLPostingAction.[AUTO]
        Else
            ' Because MANUAL is the fallback, a company with no value stored posts manually and
            ' reads its work from AcConfirmSalesM batches.
            FPostingAction = enumSmartSQLPostingAction.[MANUAL]
        End If

        ' Same rule as the action setting: only the exact text SUMMARY selects summary posting.
        ' Every other value, DBNull and 1 included, gives DETAIL.
        If dtServerData.Rows(0).Item("SmartSQLPostingMethod").ToString = enumSmartSQLPostingMethod.[SUMMARY].ToString Then
            ' Matching is on exact text here too. SUMMARY selects this branch, while Summary or
            ' SUMMARY followed by a space do not match under binary comparison and fall through to
            ' DETAIL.
            FPostingMethod = enumSmartSQLPostingMethod.[SUMMARY]
        Else
            ' Since DETAIL is the fallback, an unset method column makes the routines post
            ' documents one by one and confirm each against itself.
            FPostingMethod = enumSmartSQLPostingMethod.[DETAIL]
        End If
    End Sub

    ''' <summary>
    ''' For each AcConfirmSalesM batch returned for this company and client socket, this posts the
    ''' day's summary headers, lines and payments as one SQL script. It then confirms the documents
    ''' through SmartCommand and flags the batch.
    ''' </summary>
    Private Sub DoManualPostingInSummary(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        ' Used first for the batch list query and then, once per batch, for the IsSync update at
        ' the end of the loop body.
        Dim objCmd As SmartCommand
        Dim drMaster As DataRow
        ' Holds the summary header rows of the current batch. Its row count also decides whether
        ' SET NOCOUNT, SET XACT_ABORT, BEGIN TRAN and COMMIT are written into the script.
        Dim dtDetail As DataTable
        Dim dtConfirmData As DataTable
        Dim dtPayment As DataTable
        ' Holds the documents returned for confirmation for the current date and location. Each
        ' row becomes one confirm statement in strSQLAcCsmConfirm.
        Dim dtConfirmSales As DataTable
        Dim drDetail As DataRow
        ' Collects the insert script of one batch. It is sent through SmartSQLClient as a single
        ' command, so the whole batch succeeds or fails together.
        Dim strSQL As StringBuilder
        ' Collects the confirm statements of one batch. They are sent only when the insert step
        ' reported no error and threw no exception.
        Dim strSQLAcCsmConfirm As StringBuilder
        ' Reassigned for every statement, so parameters bound for one Exec line never carry into
        ' the next one.
        Dim objSmartCmd As SmartCommand
        Dim drConfirmData As DataRow
        Dim objCmdAcCsmAsSummary As SmartCommand
        Dim objCmdAcCsdAsSummary As SmartCommand
        Dim objCmdAcCsmPaymentAsSummary As SmartCommand
        ' Prepared together with the other three commands but executed only after the header loop
        ' has scripted every summary header.
        Dim objCmdAcCsmToConfirmSelectAsSummary As SmartCommand
        Dim drPayment As DataRow

        ' Manual modes work from AcConfirmSalesM batches. Each row must supply TransactionDate,
        ' AcLocationID and AcConfirmSalesMID, and dtServerData is overwritten with this list.
        objCmd = New SmartCommand("Exec pfSyncSQLAcConfirmSalesMSelect @AcCompanyID#s, @AcClientSocketSQLID#s")
        ' The company and the client socket are the only values passed to the list procedure.
        ' AcClientSocketID is a base-class member.
        objCmd.SetParameter("AcCompanyID", GetCompanyID)
        objCmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        ' If the list comes back empty, Maximum is set to 0 below and the loop body never runs. No
        ' script, confirmation or IsSync update is then issued.
        dtServerData = objCmd.ExecuteDataTable(eRscMaster)

        ' Position is reset before Maximum is set, so a bar left full by an earlier run starts
        ' again from zero.
        pbarMaster.Position = 0
        ' Maximum is the number of batches, and Position is raised before each batch is processed.
        ' So the bar reaches Maximum as the last batch starts, not when it ends. With 4 batches,
        ' it shows 1 of 4 while the first one runs.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        ' Each row is one batch. An insert failure skips only that batch, but an exception while
        ' reading rows or converting values ends this routine and SynchronizeData with it.
        For Each drMaster In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            ' DoEvents processes pending window messages on the calling thread, so the bar can
            ' repaint between batches. Any input handled there runs before the next batch starts.
            Application.DoEvents()

            ' All four summary commands take the batch's date and location. They are only prepared
            ' here and run further down. A null TransactionDate makes Convert.ToDateTime throw.
            objCmdAcCsmAsSummary = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmAsSummarySelect @DocumentDate#d, @AcLocationID#s")
            ' Any time of day in TransactionDate is passed on unchanged. Nothing here cuts the
            ' value down to a bare date.
            objCmdAcCsmAsSummary.SetParameter("DocumentDate", Convert.ToDateTime(drMaster.Item("TransactionDate")))
            ' The location goes through ToString, so a DBNull location is sent as an empty string
            ' instead of throwing.
            objCmdAcCsmAsSummary.SetParameter("AcLocationID", drMaster.Item("AcLocationID").ToString)

            ' This query returns line rows for the whole date and location, so it runs once per
            ' batch, not once per header.
            objCmdAcCsdAsSummary = New SmartCommand("Exec pfSyncSQLPostSalesAcCsdAsSummarySelect @DocumentDate#d, @AcLocationID#s")
            objCmdAcCsdAsSummary.SetParameter("DocumentDate", Convert.ToDateTime(drMaster.Item("TransactionDate")))
            objCmdAcCsdAsSummary.SetParameter("AcLocationID", drMaster.Item("AcLocationID").ToString)

            ' Payment rows are likewise read for the whole date and location, once per batch.
            objCmdAcCsmPaymentAsSummary = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmPaymentAsSummarySelect @DocumentDate#d, @AcLocationID#s")
            objCmdAcCsmPaymentAsSummary.SetParameter("DocumentDate", Convert.ToDateTime(drMaster.Item("TransactionDate")))
            objCmdAcCsmPaymentAsSummary.SetParameter("AcLocationID", drMaster.Item("AcLocationID").ToString)

            ' The Ex variant takes a date and a location. The variant of the same base name
            ' without Ex takes company and socket and serves as the outer list of auto summary
            ' mode.
            objCmdAcCsmToConfirmSelectAsSummary = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmToConfirmSelectAsSummaryEx @DocumentDate#d, @AcLocationID#s")
            objCmdAcCsmToConfirmSelectAsSummary.SetParameter("DocumentDate", Convert.ToDateTime(drMaster.Item("TransactionDate")))
            objCmdAcCsmToConfirmSelectAsSummary.SetParameter("AcLocationID", drMaster.Item("AcLocationID").ToString)

            ' Both builders start empty for each batch, so each script holds only this batch's
            ' rows.
            strSQL = New StringBuilder
            ' Recreated together with strSQL, so the confirm statements of one batch never reach
            ' the next batch.
            strSQLAcCsmConfirm = New StringBuilder
            ' Runs before any script text exists, because its row count decides whether the SET
            ' options, BEGIN TRAN and COMMIT are written.
            dtDetail = objCmdAcCsmAsSummary.ExecuteDataTable(eRscMaster)
            ' In this mode dtDetail holds the summary header rows for one date and location.
            If dtDetail.Rows.Count > 0 Then
                ' NOCOUNT ON suppresses the row-count message that each of the many Exec
                ' statements in the script would otherwise send back.
                strSQL.AppendLine("SET NOCOUNT ON")
                ' With XACT_ABORT ON, a runtime error in any statement between BEGIN TRAN and
                ' COMMIT rolls back everything since BEGIN TRAN and ends the batch. The day's
                ' headers, lines and payments are then inserted together or not at all.
                strSQL.AppendLine("SET XACT_ABORT ON")
                ' The wrapper is added only when the batch has summary headers. The COMMIT further
                ' down tests the same count, so BEGIN TRAN and COMMIT always come as a pair.
                strSQL.AppendLine("BEGIN TRAN")
            End If
            ' Each header becomes one Exec line in the script. Nothing reaches the SQL side until
            ' the whole batch has been built.
            For Each drDetail In dtDetail.Rows
                'Build SQL Statement
                objSmartCmd = New SmartCommand("Exec pfICenterSyncAcCSMiCenterUploadInsert @DocumentNo#s, @CardID#s, @DocumentDate#d, @SalesPerson#s, @Area#s, @ShipVia#s, @ShipAttention#s, @ShipAddress1#s, @ShipAddress2#s, @ShipAddress3#s, @ShipAddress4#s, @ShipTel1#s, @ShipTel2#s, @Amount#n, @Discount#n, @Tax#n, @Remark#s, @JobNo#s, @ControlAccount#s, @ControlDepartment#s, @DiscountAccount#s, @DiscountDepartment#s, @TaxAccount#s, @TaxDepartment#s, @TrxDate#d, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Counter#s, @Mirror_Front#s, @Mirror_Side1#s, @Mirror_Side2#s, @Mirror_Side3#s, @Mirror_Back#s, @Mirror_7Half#s, @Mirror_Other#s, @Install_Front_By#s, @Install_Side1_By#s, @Install_Side2_By#s, @Install_Side3_By#s, @Install_Back_By#s, @Install_7Half_By#s, @Install_Other_By#s, @Mechanic#s, @NewMileage#n, @LastMileage#n, @SalesOrder#s, @Package#s, @Card#n, @CardAccount#s, @BankCharges#n, @BankChargesAcc#s, @Cash#n, @Other#n, @OtherAccount#s, @DepositDate#d, @ReceiptNo#s, @Deposit#n, @CashDepartment#s, @CashRemark#s, @CardDepartment#s, @CardRemark#s, @OtherDepartment#s, @OtherRemark#s, @BankChargesDept#s, @BankChargesRemark#s, @ServiceID#s, @ServiceDesc#s, @TableNo#s, @POSCash#n, @Terminal#s, @Cashier#s, @TotalQty#n, @IsHold#s, @Tax1#n, @Tax1Account#s, @Tax1Department#s, @BankChargesType#s, @ReceiptType#s, @AllowPoint#s, @Point1#n, @Point2#n, @Point3#n, @PointMethod#s, @CollectionDate#d, @Points#n, @PointAmount#n, @Currency#s, @ExchangeRate#n, @IsPOS#s, @ExcludeDiscount#s, @Void#s, @CreditTermLogin#s, @ControlComm#n, @CardComm#n, @OtherComm#n, @Change#n, @OtherBalAcc#s, @OtherBalDept#s, @VatDate#d, @VatTrxDate#d, @IsEnableVat#s, @IsVatInclude#s, @VatType#s, @VatRate#n, @ApprovalCode#s, @CardType#s, @SupervisorLogin#s, @DocumentTime#t, @CardNo#s, @OtherBalance#n, @Point4#n, @VoidLogin#s, @DiscountLogin#s, @HandPhone#s, @VoucherAccount#s, @VoucherDepartment#s, @Voucher#n, @VoucherRemark#s, @CouponAccount#s, @CouponDepartment#s, @Coupon#n, @CouponRemark#s, @IsMemDay#s, @IsMemBonus#s, @sAllowGST#s, @fGSTAmt#n, @fGSTRate#n, @GSTAcc#s, @GSTDept#s, @DeleteLogin#s, @fLocalGSTAmt#n, @IsOnlineVOC#s, @IsRoundCents#s, @RoundAmt#n, @RoundDept#s, @RoundAcc#s, @RefundReceiptNo#s, @IsGstReg#s, @IsGstPrice#s, @CentsAdj#n, @LocalCentsAdj#n, @fGstAdj#n, @fLocalGstAdj#n, @IsIntegrate#s, @DepositNo#s, @IsCheque#s")

                ' The placeholders are positional arguments of Exec. Their order in the command
                ' text decides which procedure parameter each value reaches, so a reorder changes
                ' the mapping even if every name still matches.
                With objSmartCmd
                    ' In summary mode this is the summary header's own number. The confirm
                    ' statements further down take the last header's number as their RefNo.
                    .SetParameter("DocumentNo", drDetail.Item("DocumentNo").ToString)
                    ' A column that is not text is sent in its ToString form, which for numbers
                    ' follows the current culture. For example, 1234.5 can become 1234,5 under a
                    ' culture that uses a comma as the decimal mark.
                    .SetParameter("CardID", drDetail.Item("CardID").ToString)
                    ' Convert.ToDateTime and Convert.ToDecimal throw InvalidCastException on
                    ' DBNull, so every date and numeric column read this way must be non-null. One
                    ' null stops the whole sync, because this part of the routine is not inside a
                    ' Try. Text columns go through ToString, which turns DBNull into an empty
                    ' string instead.
                    .SetParameter("DocumentDate", Convert.ToDateTime(drDetail.Item("DocumentDate")))
                    ' Salesperson, area and ship-to fields are copied one to one. No trimming or
                    ' length check happens before they are scripted.
                    .SetParameter("SalesPerson", drDetail.Item("SalesPerson").ToString)
                    .SetParameter("Area", drDetail.Item("Area").ToString)
                    .SetParameter("ShipVia", drDetail.Item("ShipVia").ToString)
                    .SetParameter("ShipAttention", drDetail.Item("ShipAttention").ToString)
                    .SetParameter("ShipAddress1", drDetail.Item("ShipAddress1").ToString)
                    .SetParameter("ShipAddress2", drDetail.Item("ShipAddress2").ToString)
                    .SetParameter("ShipAddress3", drDetail.Item("ShipAddress3").ToString)
                    .SetParameter("ShipAddress4", drDetail.Item("ShipAddress4").ToString)
                    .SetParameter("ShipTel1", drDetail.Item("ShipTel1").ToString)
                    .SetParameter("ShipTel2", drDetail.Item("ShipTel2").ToString)
                    ' Convert.ToDecimal keeps a decimal column's value as it is, converts a double
                    ' column, and parses a string column under the current culture.
                    .SetParameter("Amount", Convert.ToDecimal(drDetail.Item("Amount")))
                    .SetParameter("Discount", Convert.ToDecimal(drDetail.Item("Discount")))
                    .SetParameter("Tax", Convert.ToDecimal(drDetail.Item("Tax")))
                    .SetParameter("Remark", drDetail.Item("Remark").ToString)
                    .SetParameter("JobNo", drDetail.Item("JobNo").ToString)
                    ' The control, discount and tax account and department pairs are all passed as
                    ' text and may be blank.
                    .SetParameter("ControlAccount", drDetail.Item("ControlAccount").ToString)
                    .SetParameter("ControlDepartment", drDetail.Item("ControlDepartment").ToString)
                    .SetParameter("DiscountAccount", drDetail.Item("DiscountAccount").ToString)
                    .SetParameter("DiscountDepartment", drDetail.Item("DiscountDepartment").ToString)
                    .SetParameter("TaxAccount", drDetail.Item("TaxAccount").ToString)
                    .SetParameter("TaxDepartment", drDetail.Item("TaxDepartment").ToString)
                    ' TrxDate is converted on its own and sent beside DocumentDate. Nothing here
                    ' checks that the two dates agree.
                    .SetParameter("TrxDate", Convert.ToDateTime(drDetail.Item("TrxDate")))
                    .SetParameter("CreateBy", drDetail.Item("CreateBy").ToString)
                    ' CreateDate and EditDate come from the source row, whereas the confirm
                    ' statements further down stamp Now instead.
                    .SetParameter("CreateDate", Convert.ToDateTime(drDetail.Item("CreateDate")))
                    .SetParameter("EditBy", drDetail.Item("EditBy").ToString)
                    .SetParameter("EditDate", Convert.ToDateTime(drDetail.Item("EditDate")))
                    ' Counter and the Mirror_ and Install_ fields that follow are plain text, so a
                    ' DBNull in any of them becomes an empty string.
                    .SetParameter("Counter", drDetail.Item("Counter").ToString)
                    .SetParameter("Mirror_Front", drDetail.Item("Mirror_Front").ToString)
                    .SetParameter("Mirror_Side1", drDetail.Item("Mirror_Side1").ToString)
                    .SetParameter("Mirror_Side2", drDetail.Item("Mirror_Side2").ToString)
                    .SetParameter("Mirror_Side3", drDetail.Item("Mirror_Side3").ToString)
                    .SetParameter("Mirror_Back", drDetail.Item("Mirror_Back").ToString)
                    .SetParameter("Mirror_7Half", drDetail.Item("Mirror_7Half").ToString)
                    .SetParameter("Mirror_Other", drDetail.Item("Mirror_Other").ToString)
                    .SetParameter("Install_Front_By", drDetail.Item("Install_Front_By").ToString)
                    .SetParameter("Install_Side1_By", drDetail.Item("Install_Side1_By").ToString)
                    .SetParameter("Install_Side2_By", drDetail.Item("Install_Side2_By").ToString)
                    .SetParameter("Install_Side3_By", drDetail.Item("Install_Side3_By").ToString)
                    .SetParameter("Install_Back_By", drDetail.Item("Install_Back_By").ToString)
                    .SetParameter("Install_7Half_By", drDetail.Item("Install_7Half_By").ToString)
                    .SetParameter("Install_Other_By", drDetail.Item("Install_Other_By").ToString)
                    ' Mechanic is text. The two mileage values after it are the only integer
                    ' conversions in the header.
                    .SetParameter("Mechanic", drDetail.Item("Mechanic").ToString)
                    ' Convert.ToInt32 rounds a fractional value half to even: 12344.5 gives 12344
                    ' and 12345.5 gives 12346. A value outside the Int32 range throws
                    ' OverflowException. A DBNull throws InvalidCastException, as with the other
                    ' conversions.
                    .SetParameter("NewMileage", Convert.ToInt32(drDetail.Item("NewMileage")))
                    ' LastMileage follows the same rounding and range rules as NewMileage. Nothing
                    ' compares the two values.
                    .SetParameter("LastMileage", Convert.ToInt32(drDetail.Item("LastMileage")))
                    .SetParameter("SalesOrder", drDetail.Item("SalesOrder").ToString)
                    .SetParameter("Package", drDetail.Item("Package").ToString)
                    ' Card, BankCharges, Cash and Other must all be non-null numbers. A zero is
                    ' sent as 0, not left out.
                    .SetParameter("Card", Convert.ToDecimal(drDetail.Item("Card")))
                    .SetParameter("CardAccount", drDetail.Item("CardAccount").ToString)
                    .SetParameter("BankCharges", Convert.ToDecimal(drDetail.Item("BankCharges")))
                    .SetParameter("BankChargesAcc", drDetail.Item("BankChargesAcc").ToString)
                    .SetParameter("Cash", Convert.ToDecimal(drDetail.Item("Cash")))
                    .SetParameter("Other", Convert.ToDecimal(drDetail.Item("Other")))
                    .SetParameter("OtherAccount", drDetail.Item("OtherAccount").ToString)
                    ' DepositDate is required like every other date in this header, because
                    ' Convert.ToDateTime is applied with no DBNull check.
                    .SetParameter("DepositDate", Convert.ToDateTime(drDetail.Item("DepositDate")))
                    .SetParameter("ReceiptNo", drDetail.Item("ReceiptNo").ToString)
                    ' Deposit is a required number. DepositNo near the end of the list is text and
                    ' is set separately.
                    .SetParameter("Deposit", Convert.ToDecimal(drDetail.Item("Deposit")))
                    .SetParameter("CashDepartment", drDetail.Item("CashDepartment").ToString)
                    .SetParameter("CashRemark", drDetail.Item("CashRemark").ToString)
                    .SetParameter("CardDepartment", drDetail.Item("CardDepartment").ToString)
                    .SetParameter("CardRemark", drDetail.Item("CardRemark").ToString)
                    .SetParameter("OtherDepartment", drDetail.Item("OtherDepartment").ToString)
                    .SetParameter("OtherRemark", drDetail.Item("OtherRemark").ToString)
                    .SetParameter("BankChargesDept", drDetail.Item("BankChargesDept").ToString)
                    .SetParameter("BankChargesRemark", drDetail.Item("BankChargesRemark").ToString)
                    ' ServiceID, ServiceDesc and TableNo are text and may be blank.
                    .SetParameter("ServiceID", drDetail.Item("ServiceID").ToString)
                    .SetParameter("ServiceDesc", drDetail.Item("ServiceDesc").ToString)
                    .SetParameter("TableNo", drDetail.Item("TableNo").ToString)
                    ' POSCash is converted in the same way as Cash. Neither value is checked
                    ' against the other here.
                    .SetParameter("POSCash", Convert.ToDecimal(drDetail.Item("POSCash")))
                    .SetParameter("Terminal", drDetail.Item("Terminal").ToString)
                    .SetParameter("Cashier", drDetail.Item("Cashier").ToString)
                    ' TotalQty goes through Convert.ToDecimal, not ToInt32, so a fractional
                    ' quantity such as 1.5 is sent unchanged.
                    .SetParameter("TotalQty", Convert.ToDecimal(drDetail.Item("TotalQty")))
                    .SetParameter("IsHold", drDetail.Item("IsHold").ToString)
                    .SetParameter("Tax1", Convert.ToDecimal(drDetail.Item("Tax1")))
                    .SetParameter("Tax1Account", drDetail.Item("Tax1Account").ToString)
                    .SetParameter("Tax1Department", drDetail.Item("Tax1Department").ToString)
                    .SetParameter("BankChargesType", drDetail.Item("BankChargesType").ToString)
                    .SetParameter("ReceiptType", drDetail.Item("ReceiptType").ToString)
                    .SetParameter("AllowPoint", drDetail.Item("AllowPoint").ToString)
                    ' The three point values are required decimals. Point4 is set further down the
                    ' list.
                    .SetParameter("Point1", Convert.ToDecimal(drDetail.Item("Point1")))
                    .SetParameter("Point2", Convert.ToDecimal(drDetail.Item("Point2")))
                    .SetParameter("Point3", Convert.ToDecimal(drDetail.Item("Point3")))
                    .SetParameter("PointMethod", drDetail.Item("PointMethod").ToString)
                    ' CollectionDate must be non-null too. Every date in this header list is
                    ' converted without a check.
                    .SetParameter("CollectionDate", Convert.ToDateTime(drDetail.Item("CollectionDate")))
                    .SetParameter("Points", Convert.ToDecimal(drDetail.Item("Points")))
                    .SetParameter("PointAmount", Convert.ToDecimal(drDetail.Item("PointAmount")))
                    .SetParameter("Currency", drDetail.Item("Currency").ToString)
                    ' ExchangeRate stays decimal, so a rate such as 3.1234 keeps all its digits.
                    .SetParameter("ExchangeRate", Convert.ToDecimal(drDetail.Item("ExchangeRate")))
                    .SetParameter("IsPOS", drDetail.Item("IsPOS").ToString)
                    .SetParameter("ExcludeDiscount", drDetail.Item("ExcludeDiscount").ToString)
                    .SetParameter("Void", drDetail.Item("Void").ToString)
                    .SetParameter("CreditTermLogin", drDetail.Item("CreditTermLogin").ToString)
                    ' ControlComm, CardComm and OtherComm are passed as text, although their
                    ' placeholders carry the same #n suffix as Amount. A DBNull here therefore
                    ' becomes an empty string rather than throwing.
                    .SetParameter("ControlComm", drDetail.Item("ControlComm").ToString)
                    .SetParameter("CardComm", drDetail.Item("CardComm").ToString)
                    .SetParameter("OtherComm", drDetail.Item("OtherComm").ToString)
                    ' Change is a required decimal like the other amounts.
                    .SetParameter("Change", Convert.ToDecimal(drDetail.Item("Change")))
                    .SetParameter("OtherBalAcc", drDetail.Item("OtherBalAcc").ToString)
                    .SetParameter("OtherBalDept", drDetail.Item("OtherBalDept").ToString)
                    ' VatDate and VatTrxDate must both be non-null, whatever IsEnableVat holds.
                    .SetParameter("VatDate", Convert.ToDateTime(drDetail.Item("VatDate")))
                    .SetParameter("VatTrxDate", Convert.ToDateTime(drDetail.Item("VatTrxDate")))
                    .SetParameter("IsEnableVat", drDetail.Item("IsEnableVat").ToString)
                    .SetParameter("IsVatInclude", drDetail.Item("IsVatInclude").ToString)
                    .SetParameter("VatType", drDetail.Item("VatType").ToString)
                    ' VatRate is passed as text, whereas fGSTRate further down is converted to
                    ' decimal.
                    .SetParameter("VatRate", drDetail.Item("VatRate").ToString)
                    .SetParameter("ApprovalCode", drDetail.Item("ApprovalCode").ToString)
                    .SetParameter("CardType", drDetail.Item("CardType").ToString)
                    .SetParameter("SupervisorLogin", drDetail.Item("SupervisorLogin").ToString)
                    ' Convert.ToDateTime needs a date-time or text that parses as one. A TimeSpan
                    ' value throws InvalidCastException, because TimeSpan does not implement
                    ' IConvertible.
                    .SetParameter("DocumentTime", Convert.ToDateTime(drDetail.Item("DocumentTime")))
                    .SetParameter("CardNo", drDetail.Item("CardNo").ToString)
                    .SetParameter("OtherBalance", Convert.ToDecimal(drDetail.Item("OtherBalance")))
                    .SetParameter("Point4", Convert.ToDecimal(drDetail.Item("Point4")))
                    .SetParameter("VoidLogin", drDetail.Item("VoidLogin").ToString)
                    .SetParameter("DiscountLogin", drDetail.Item("DiscountLogin").ToString)
                    .SetParameter("HandPhone", drDetail.Item("HandPhone").ToString)
                    .SetParameter("VoucherAccount", drDetail.Item("VoucherAccount").ToString)
                    .SetParameter("VoucherDepartment", drDetail.Item("VoucherDepartment").ToString)
                    ' Voucher is a required decimal, and its account, department and remark are
                    ' text. Coupon below follows the same pattern.
                    .SetParameter("Voucher", Convert.ToDecimal(drDetail.Item("Voucher")))
                    .SetParameter("VoucherRemark", drDetail.Item("VoucherRemark").ToString)
                    .SetParameter("CouponAccount", drDetail.Item("CouponAccount").ToString)
                    .SetParameter("CouponDepartment", drDetail.Item("CouponDepartment").ToString)
                    .SetParameter("Coupon", Convert.ToDecimal(drDetail.Item("Coupon")))
                    .SetParameter("CouponRemark", drDetail.Item("CouponRemark").ToString)
                    .SetParameter("IsMemDay", drDetail.Item("IsMemDay").ToString)
                    .SetParameter("IsMemBonus", drDetail.Item("IsMemBonus").ToString)
                    ' sAllowGST is text, while fGSTAmt, fGSTRate and fLocalGSTAmt are required
                    ' decimals.
                    .SetParameter("sAllowGST", drDetail.Item("sAllowGST").ToString)
                    .SetParameter("fGSTAmt", Convert.ToDecimal(drDetail.Item("fGSTAmt")))
                    .SetParameter("fGSTRate", Convert.ToDecimal(drDetail.Item("fGSTRate")))
                    .SetParameter("GSTAcc", drDetail.Item("GSTAcc").ToString)
                    .SetParameter("GSTDept", drDetail.Item("GSTDept").ToString)
                    ' DeleteLogin and the flags that follow it are text, so DBNull becomes an
                    ' empty string.
                    .SetParameter("DeleteLogin", drDetail.Item("DeleteLogin").ToString)
                    .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drDetail.Item("fLocalGSTAmt")))
                    .SetParameter("IsOnlineVOC", drDetail.Item("IsOnlineVOC").ToString)
                    .SetParameter("IsRoundCents", drDetail.Item("IsRoundCents").ToString)
                    ' RoundAmt is a required decimal. RoundDept and RoundAcc are text and may be
                    ' blank.
                    .SetParameter("RoundAmt", Convert.ToDecimal(drDetail.Item("RoundAmt")))
                    .SetParameter("RoundDept", drDetail.Item("RoundDept").ToString)
                    .SetParameter("RoundAcc", drDetail.Item("RoundAcc").ToString)
                    .SetParameter("RefundReceiptNo", drDetail.Item("RefundReceiptNo").ToString)
                    .SetParameter("IsGstReg", drDetail.Item("IsGstReg").ToString)
                    .SetParameter("IsGstPrice", drDetail.Item("IsGstPrice").ToString)
                    ' CentsAdj, LocalCentsAdj, fGstAdj and fLocalGstAdj are required decimals. A
                    ' DBNull in any of them throws before this header is scripted.
                    .SetParameter("CentsAdj", Convert.ToDecimal(drDetail.Item("CentsAdj")))
                    .SetParameter("LocalCentsAdj", Convert.ToDecimal(drDetail.Item("LocalCentsAdj")))
                    .SetParameter("fGstAdj", Convert.ToDecimal(drDetail.Item("fGstAdj")))
                    .SetParameter("fLocalGstAdj", Convert.ToDecimal(drDetail.Item("fLocalGstAdj")))
                    .SetParameter("IsIntegrate", drDetail.Item("IsIntegrate").ToString)
                    .SetParameter("DepositNo", drDetail.Item("DepositNo").ToString)
                    ' IsCheque is the last placeholder, so it fills the procedure's final
                    ' positional argument.
                    .SetParameter("IsCheque", drDetail.Item("IsCheque").ToString)
                    ' GenerateScript produces script text that is appended, not run. The header is
                    ' executed later with the rest of the batch.
                    strSQL.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            'CallPost - AcCsmConfirm
            dtConfirmSales = objCmdAcCsmToConfirmSelectAsSummary.ExecuteDataTable(eRscMaster)

            ' The confirm query takes only the date and location, so it runs once, after the
            ' summary headers, and each document it returns is scripted once.
            For Each drConfirmData In dtConfirmSales.Rows
                ' One confirm statement is built per row of the confirm list. Since that list is
                ' read once per batch, each listed document is confirmed once per batch.
                objSmartCmd = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmConfirm @DocumentNo#s, @RefNo#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n")

                With objSmartCmd
                    ' Only the DocumentNo column of the confirm rows is read. No other column of
                    ' dtConfirmSales is used.
                    .SetParameter("DocumentNo", drConfirmData.Item("DocumentNo").ToString)
                    ' RefNo is taken from the last summary header row (drDetail keeps it after
                    ' the loop), not from drConfirmData, while DocumentNo names the document
                    ' itself.
                    .SetParameter("RefNo", drDetail.Item("DocumentNo").ToString)
                    ' Every confirmation is written with the fixed name i-Center as both
                    ' creator and editor.
                    .SetParameter("CreateBy", "i-Center")
                    ' Now is read separately for CreateDate and EditDate, so the two stamps
                    ' can differ slightly. Both are local time.
                    .SetParameter("CreateDate", Now)
                    .SetParameter("EditBy", "i-Center")
                    .SetParameter("EditDate", Now)
                    ' Stamp is 0 in every confirm statement that this class builds.
                    .SetParameter("Stamp", 0)
                    ' Confirmations go into a script of their own. This keeps them out of the
                    ' SQL transaction, which runs on a different connection.
                    strSQLAcCsmConfirm.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            'CallPost - AcCsd
            dtConfirmData = objCmdAcCsdAsSummary.ExecuteDataTable(eRscMaster)

            ' Despite its name, dtConfirmData holds the line rows for the whole date and location
            ' here. They are fetched once per batch, after all headers have been scripted, so in
            ' the script all lines follow all headers.
            For Each drConfirmData In dtConfirmData.Rows
                ' Each line gets a fresh command, its parameters and one appended Exec line, in
                ' the same way as the headers.
                objSmartCmd = New SmartCommand("Exec pfICenterSyncAcCSDiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @StockID#s, @Qty#n, @Cost#n, @Price#n, @Discount#n, @Notes#s, @Account#s, @Department#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Discount1#n, @Discount2#n, @CalTax#n, @Mechanic1#s, @Commission1#n, @Mechanic2#s, @Commission2#n, @UOM#s, @BaseUom#s, @Operator#s, @Conversion_Rate#n, @UomQty#n, @MatchType#s, @MatchDocument#s, @Item#n, @JobNo#s, @FOC#s, @StkPoint1#n, @StkPoint2#n, @StkPoint3#n, @StkPointMethod#s, @IsWeight#s, @MixID#s, @BatchNo#s, @ExpiryDate#d, @IsPwp#s, @IsFreeOne#s, @MinPriceLogin#s, @PriceCommissionRate#n, @TradeIn#s, @RefNo#s, @Brand#s, @ItemCardComm#n, @OriginalCost#n, @ISBN#s, @StkCurrency#s, @StkRate#n, @ForeignPrice#n, @GWeight#n, @ItemAmount#n, @ItemTotal#n, @NegativeQtyLogin#s, @RHeight#n, @RWidth#n, @RPrice#n, @RSquare#s, @StkPoint4#n, @StkPoints#n, @StkPointAmt#n, @IsWeightItem#s, @IsVoid#s, @Package#s, @PackageItemNo#n, @DiscountLogin#s, @recno#s, @FirstCost#n, @RowNo#n, @MinimumPrice#n, @PromoType#s, @SmCode#s, @IsMemDisc#s, @BonusRate#n, @fGSTAmt#n, @sIsGSTCom#s, @ChgPriceLogin#s, @MaxDiscPercD#n, @SuperDiscount#n, @SuperDiscountPerc#n, @fLocalGSTAmt#n, @MaxDiscD#n, @GSTAccD#s, @GSTRateD#n, @GSTDeptD#s, @PriceWGST#n, @PriceWOGST#n, @DiscWGST#n, @DiscWOGST#n, @ItemTotalWGST#n, @IsZeroPriceTradeIn#s, @IsSerialNoFrTradeIn#s, @sIsGSTItem#s")

                With objSmartCmd
                    ' In summary mode the lines are fetched for the whole date and location, not
                    ' per header. So DocumentNo has to come from each line row itself.
                    .SetParameter("DocumentNo", drConfirmData.Item("DocumentNo").ToString)
                    ' ItemNo is converted to decimal here, while the payment rows below pass their
                    ' ItemNo as text.
                    .SetParameter("ItemNo", Convert.ToDecimal(drConfirmData.Item("ItemNo")))
                    .SetParameter("StockID", drConfirmData.Item("StockID").ToString)
                    ' Qty, Cost, Price and Discount are required decimals. Negative values pass
                    ' through unchanged.
                    .SetParameter("Qty", Convert.ToDecimal(drConfirmData.Item("Qty")))
                    .SetParameter("Cost", Convert.ToDecimal(drConfirmData.Item("Cost")))
                    .SetParameter("Price", Convert.ToDecimal(drConfirmData.Item("Price")))
                    .SetParameter("Discount", Convert.ToDecimal(drConfirmData.Item("Discount")))
                    .SetParameter("Notes", drConfirmData.Item("Notes").ToString)
                    .SetParameter("Account", drConfirmData.Item("Account").ToString)
                    .SetParameter("Department", drConfirmData.Item("Department").ToString)
                    ' CreateBy and EditBy are the line's own values, unlike the fixed name written
                    ' by the confirm statements.
                    .SetParameter("CreateBy", drConfirmData.Item("CreateBy").ToString)
                    ' Line create and edit dates come from the row and must be non-null.
                    .SetParameter("CreateDate", Convert.ToDateTime(drConfirmData.Item("CreateDate")))
                    .SetParameter("EditBy", drConfirmData.Item("EditBy").ToString)
                    .SetParameter("EditDate", Convert.ToDateTime(drConfirmData.Item("EditDate")))
                    ' Discount1, Discount2 and CalTax are independent required decimals. None of
                    ' them is derived from Discount here.
                    .SetParameter("Discount1", Convert.ToDecimal(drConfirmData.Item("Discount1")))
                    .SetParameter("Discount2", Convert.ToDecimal(drConfirmData.Item("Discount2")))
                    .SetParameter("CalTax", Convert.ToDecimal(drConfirmData.Item("CalTax")))
                    ' Mechanic names are text and commissions are decimals. Each pair is set
                    ' separately, with no cross-check between them.
                    .SetParameter("Mechanic1", drConfirmData.Item("Mechanic1").ToString)
                    .SetParameter("Commission1", Convert.ToDecimal(drConfirmData.Item("Commission1")))
                    .SetParameter("Mechanic2", drConfirmData.Item("Mechanic2").ToString)
                    .SetParameter("Commission2", Convert.ToDecimal(drConfirmData.Item("Commission2")))
                    ' UOM, BaseUom and Operator are text. No conversion between units is worked
                    ' out here.
                    .SetParameter("UOM", drConfirmData.Item("UOM").ToString)
                    .SetParameter("BaseUom", drConfirmData.Item("BaseUom").ToString)
                    .SetParameter("Operator", drConfirmData.Item("Operator").ToString)
                    ' Conversion_Rate and UomQty are required decimals and are passed as read, not
                    ' derived from Qty.
                    .SetParameter("Conversion_Rate", Convert.ToDecimal(drConfirmData.Item("Conversion_Rate")))
                    .SetParameter("UomQty", Convert.ToDecimal(drConfirmData.Item("UomQty")))
                    .SetParameter("MatchType", drConfirmData.Item("MatchType").ToString)
                    .SetParameter("MatchDocument", drConfirmData.Item("MatchDocument").ToString)
                    ' Item is converted separately from ItemNo, and both must be non-null.
                    .SetParameter("Item", Convert.ToDecimal(drConfirmData.Item("Item")))
                    .SetParameter("JobNo", drConfirmData.Item("JobNo").ToString)
                    .SetParameter("FOC", drConfirmData.Item("FOC").ToString)
                    ' The first three stock point values are required decimals. StkPoint4,
                    ' StkPoints and StkPointAmt come later in the list.
                    .SetParameter("StkPoint1", Convert.ToDecimal(drConfirmData.Item("StkPoint1")))
                    .SetParameter("StkPoint2", Convert.ToDecimal(drConfirmData.Item("StkPoint2")))
                    .SetParameter("StkPoint3", Convert.ToDecimal(drConfirmData.Item("StkPoint3")))
                    .SetParameter("StkPointMethod", drConfirmData.Item("StkPointMethod").ToString)
                    .SetParameter("IsWeight", drConfirmData.Item("IsWeight").ToString)
                    .SetParameter("MixID", drConfirmData.Item("MixID").ToString)
                    .SetParameter("BatchNo", drConfirmData.Item("BatchNo").ToString)
                    ' ExpiryDate must be non-null on every line, since it is converted without a
                    ' DBNull check.
                    .SetParameter("ExpiryDate", Convert.ToDateTime(drConfirmData.Item("ExpiryDate")))
                    .SetParameter("IsPwp", drConfirmData.Item("IsPwp").ToString)
                    .SetParameter("IsFreeOne", drConfirmData.Item("IsFreeOne").ToString)
                    .SetParameter("MinPriceLogin", drConfirmData.Item("MinPriceLogin").ToString)
                    .SetParameter("PriceCommissionRate", Convert.ToDecimal(drConfirmData.Item("PriceCommissionRate")))
                    .SetParameter("TradeIn", drConfirmData.Item("TradeIn").ToString)
                    ' The line's own RefNo column is used here, unlike the confirm statements,
                    ' which take RefNo from the last summary header.
                    .SetParameter("RefNo", drConfirmData.Item("RefNo").ToString)
                    .SetParameter("Brand", drConfirmData.Item("Brand").ToString)
                    .SetParameter("ItemCardComm", Convert.ToDecimal(drConfirmData.Item("ItemCardComm")))
                    .SetParameter("OriginalCost", Convert.ToDecimal(drConfirmData.Item("OriginalCost")))
                    .SetParameter("ISBN", drConfirmData.Item("ISBN").ToString)
                    .SetParameter("StkCurrency", drConfirmData.Item("StkCurrency").ToString)
                    ' StkRate and ForeignPrice are required decimals, and StkCurrency is text.
                    .SetParameter("StkRate", Convert.ToDecimal(drConfirmData.Item("StkRate")))
                    .SetParameter("ForeignPrice", Convert.ToDecimal(drConfirmData.Item("ForeignPrice")))
                    .SetParameter("GWeight", Convert.ToDecimal(drConfirmData.Item("GWeight")))
                    ' ItemAmount and ItemTotal are sent as read. Nothing here recomputes them from
                    ' Qty and Price.
                    .SetParameter("ItemAmount", Convert.ToDecimal(drConfirmData.Item("ItemAmount")))
                    .SetParameter("ItemTotal", Convert.ToDecimal(drConfirmData.Item("ItemTotal")))
                    .SetParameter("NegativeQtyLogin", drConfirmData.Item("NegativeQtyLogin").ToString)
                    ' RHeight, RWidth and RPrice are required decimals, while RSquare is text.
                    .SetParameter("RHeight", Convert.ToDecimal(drConfirmData.Item("RHeight")))
                    .SetParameter("RWidth", Convert.ToDecimal(drConfirmData.Item("RWidth")))
                    .SetParameter("RPrice", Convert.ToDecimal(drConfirmData.Item("RPrice")))
                    .SetParameter("RSquare", drConfirmData.Item("RSquare").ToString)
                    .SetParameter("StkPoint4", Convert.ToDecimal(drConfirmData.Item("StkPoint4")))
                    .SetParameter("StkPoints", Convert.ToDecimal(drConfirmData.Item("StkPoints")))
                    .SetParameter("StkPointAmt", Convert.ToDecimal(drConfirmData.Item("StkPointAmt")))
                    .SetParameter("IsWeightItem", drConfirmData.Item("IsWeightItem").ToString)
                    .SetParameter("IsVoid", drConfirmData.Item("IsVoid").ToString)
                    .SetParameter("Package", drConfirmData.Item("Package").ToString)
                    ' PackageItemNo is a required decimal, while Package above is text.
                    .SetParameter("PackageItemNo", Convert.ToDecimal(drConfirmData.Item("PackageItemNo")))
                    .SetParameter("DiscountLogin", drConfirmData.Item("DiscountLogin").ToString)
                    ' An empty RecNo, DBNull included, falls back to the line's ItemNo as text.
                    ' For example, a blank RecNo on item 3 sends "3".
                    If drConfirmData.Item("RecNo").ToString = String.Empty Then
                        ' The fallback uses the text form of ItemNo, not the decimal bound above.
                        ' The text therefore follows the column's own rendering, for example 3 for
                        ' an integer column.
                        .SetParameter("RecNo", drConfirmData.Item("ItemNo").ToString)
                    Else
                        ' Otherwise RecNo is sent as stored, as text.
                        .SetParameter("RecNo", drConfirmData.Item("RecNo").ToString)
                    End If
                    ' FirstCost, RowNo and MinimumPrice are required decimals.
                    .SetParameter("FirstCost", Convert.ToDecimal(drConfirmData.Item("FirstCost")))
                    .SetParameter("RowNo", Convert.ToDecimal(drConfirmData.Item("RowNo")))
                    .SetParameter("MinimumPrice", Convert.ToDecimal(drConfirmData.Item("MinimumPrice")))
                    .SetParameter("PromoType", drConfirmData.Item("PromoType").ToString)
                    .SetParameter("SmCode", drConfirmData.Item("SmCode").ToString)
                    .SetParameter("IsMemDisc", drConfirmData.Item("IsMemDisc").ToString)
                    ' BonusRate and fGSTAmt are required decimals, and sIsGSTCom is a text flag.
                    .SetParameter("BonusRate", Convert.ToDecimal(drConfirmData.Item("BonusRate")))
                    .SetParameter("fGSTAmt", Convert.ToDecimal(drConfirmData.Item("fGSTAmt")))
                    .SetParameter("sIsGSTCom", drConfirmData.Item("sIsGSTCom").ToString)
                    .SetParameter("ChgPriceLogin", drConfirmData.Item("ChgPriceLogin").ToString)
                    ' The discount limits MaxDiscPercD and MaxDiscD are sent as read and are not
                    ' checked against the line's discounts here.
                    .SetParameter("MaxDiscPercD", Convert.ToDecimal(drConfirmData.Item("MaxDiscPercD")))
                    .SetParameter("SuperDiscount", Convert.ToDecimal(drConfirmData.Item("SuperDiscount")))
                    .SetParameter("SuperDiscountPerc", Convert.ToDecimal(drConfirmData.Item("SuperDiscountPerc")))
                    .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drConfirmData.Item("fLocalGSTAmt")))
                    .SetParameter("MaxDiscD", Convert.ToDecimal(drConfirmData.Item("MaxDiscD")))
                    .SetParameter("GSTAccD", drConfirmData.Item("GSTAccD").ToString)
                    ' GSTRateD is decimal, while GSTAccD and GSTDeptD are text.
                    .SetParameter("GSTRateD", Convert.ToDecimal(drConfirmData.Item("GSTRateD")))
                    .SetParameter("GSTDeptD", drConfirmData.Item("GSTDeptD").ToString)
                    ' The with-GST and without-GST price, discount and total values are
                    ' independent required decimals. None of them is recomputed from another.
                    .SetParameter("PriceWGST", Convert.ToDecimal(drConfirmData.Item("PriceWGST")))
                    .SetParameter("PriceWOGST", Convert.ToDecimal(drConfirmData.Item("PriceWOGST")))
                    .SetParameter("DiscWGST", Convert.ToDecimal(drConfirmData.Item("DiscWGST")))
                    .SetParameter("DiscWOGST", Convert.ToDecimal(drConfirmData.Item("DiscWOGST")))
                    .SetParameter("ItemTotalWGST", Convert.ToDecimal(drConfirmData.Item("ItemTotalWGST")))
                    ' The three trailing flags are text, and sIsGSTItem fills the last positional
                    ' argument.
                    .SetParameter("IsZeroPriceTradeIn", drConfirmData.Item("IsZeroPriceTradeIn").ToString)
                    .SetParameter("IsSerialNoFrTradeIn", drConfirmData.Item("IsSerialNoFrTradeIn").ToString)
                    .SetParameter("sIsGSTItem", drConfirmData.Item("sIsGSTItem").ToString)
                    ' Lines go into the same builder as the headers, so they fall inside the same
                    ' BEGIN TRAN and COMMIT.
                    strSQL.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            'CallPost - AcCsmPayment
            dtPayment = objCmdAcCsmPaymentAsSummary.ExecuteDataTable(eRscMaster)

            ' Payments for the date and location are fetched once per batch and appended after
            ' every header and line, so they run last inside the transaction.
            For Each drPayment In dtPayment.Rows
                ' The payment statement has 11 positional placeholders. Their order maps values to
                ' the procedure's parameters, as it does for headers and lines.
                objSmartCmd = New SmartCommand("Exec pfICenterSyncAcCSMPaymentiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @AcPaymentCode#s, @Amount#n, @CardNo#s, @ApprovalCode#s, @BankCharges#n, @BankName#s, @CardName#s, @PaymentType#s, @GLCode#s")

                With objSmartCmd
                    ' Payments are read for the whole date and location, so each payment row
                    ' supplies its own DocumentNo.
                    .SetParameter("DocumentNo", drPayment.Item("DocumentNo").ToString)
                    ' ItemNo is passed as text, so a DBNull becomes an empty string here instead
                    ' of throwing, unlike the ItemNo on the lines.
                    .SetParameter("ItemNo", drPayment.Item("ItemNo").ToString)
                    .SetParameter("AcPaymentCode", drPayment.Item("AcPaymentCode").ToString)
                    ' Amount goes through its text form, so it is parsed under the current culture
                    ' rather than converted from the column's own type. A DBNull becomes an empty
                    ' string, and that throws FormatException, not InvalidCastException.
                    .SetParameter("Amount", Convert.ToDecimal(drPayment.Item("Amount").ToString))
                    ' CardNo and ApprovalCode are text and may be blank.
                    .SetParameter("CardNo", drPayment.Item("CardNo").ToString)
                    .SetParameter("ApprovalCode", drPayment.Item("ApprovalCode").ToString)
                    ' BankCharges is parsed from text like Amount: current culture, and
                    ' FormatException if the column is DBNull.
                    .SetParameter("BankCharges", Convert.ToDecimal(drPayment.Item("BankCharges").ToString))
                    ' BankName, CardName, PaymentType and GLCode are text, and a DBNull is sent as
                    ' an empty string.
                    .SetParameter("BankName", drPayment.Item("BankName").ToString)
                    .SetParameter("CardName", drPayment.Item("CardName").ToString)
                    .SetParameter("PaymentType", drPayment.Item("PaymentType").ToString)
                    .SetParameter("GLCode", drPayment.Item("GLCode").ToString)
                    ' Payments are the last statements before COMMIT in the script.
                    strSQL.AppendLine(.GenerateScript(.SQL))
                End With
            Next
            ' This COMMIT closes the transaction opened at the top of the script. Without it, the
            ' inserts would stay uncommitted after the batch ends.
            If dtDetail.Rows.Count > 0 Then
                ' When the header query returns no rows, any lines or payments of the batch are
                ' still appended. They then go out without SET options, BEGIN TRAN or COMMIT
                ' around them.
                strSQL.AppendLine("COMMIT")
            End If

            ' A failure here is logged, and the confirm script and the IsSync update below are
            ' then skipped for this batch.
            Try
                Using objSQLCmd As New SqlClient.SqlCommand With {.CommandType = CommandType.Text}
                    With objSQLCmd
                        ' The script from SET NOCOUNT ON to COMMIT goes out as one command text.
                        ' If the batch has no headers, lines or payments, the text is empty.
                        .CommandText = strSQL.ToString
                        ' The timeout is in seconds: 60000 s is about 16.7 hours. One script
                        ' carries every header, line and payment for the batch, however many there
                        ' are.
                        .CommandTimeout = 60000
                        ' The errors this call returns are added to eRscMaster, and a failed batch
                        ' skips the steps below for it, as an exception does.
                        Dim eRscSQL As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(objSQLCmd)
                        ' A non-empty error list counts as failure even when no exception was
                        ' thrown.
                        If eRscSQL.Count > 0 Then
                            eRscMaster.Add(eRscSQL.Text)
                            ' Continue For moves to the next batch row. Leaving the Using block
                            ' this way still disposes the command.
                            Continue For
                        End If
                    End With
                End Using
            Catch ex As Exception
                ' The fixed prefix tells an insert failure apart from the confirm failure message
                ' further down.
                eRscMaster.Add("Unable to insert record to SmartSQL." & vbCrLf & ex.ToString)
                ' Continue For from inside the Catch also goes straight to the next batch, which
                ' starts with fresh builders.
                Continue For
            End Try

            'Call posting - AcCsmConfirm
            Try
                ' The confirmations run as one script built from every line appended above. It
                ' goes through SmartCommand, the same path as the reads, not SmartSQLClient, so it
                ' is outside the SQL transaction and runs only after that batch has been
                ' attempted.
                objSmartCmd = New SmartCommand(strSQLAcCsmConfirm.ToString)
                ' eRscMaster is handed to the command, so the errors it reports go into the same
                ' list. Only an exception reaches the Catch below.
                objSmartCmd.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                ' A failed confirmation is only logged, and the IsSync update below still runs for
                ' this batch.
                eRscMaster.Add("Unable to insert record to AcCsmConfirm." & vbCrLf & ex.ToString)
            End Try

            'Update SONO
            objCmd = New SmartCommand("")
            ' The batch row is flagged IsSync='Y' once the insert has run without an exception and
            ' the confirm script has been attempted. This happens once per master row, and AcConfirmSalesMID is
            ' passed as text.
            objCmd.SQL = "Update AcConfirmSalesM Set IsSync='Y' WHERE AcConfirmSalesMID = @AcConfirmSalesMID#s"
            ' The batch-list command object is reused for this update. The list itself already
            ' sits in dtServerData, so the loop is not affected.
            objCmd.SetParameter("AcConfirmSalesMID", drMaster.Item("AcConfirmSalesMID").ToString)
            ' This update runs outside any Try. An exception here ends the routine, and the
            ' remaining batches are not posted.
            objCmd.ExecuteNonQueryCommand(eRscMaster)
        Next
    End Sub

    ''' <summary>
    ''' For each AcConfirmSalesM batch, this posts every document for that date and location as
    ''' header, lines and payments in one SQL script. Each document confirms itself, and then the
    ''' batch is flagged.
    ''' </summary>
    Private Sub DoManualPostingInDetail(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        ' Used first for the batch list query and then, once per batch, for the IsSync update.
        Dim objCmd As SmartCommand
        Dim drMaster As DataRow
        ' Rebuilt per batch for the date and location of that batch.
        Dim objCmdAcCsmAsDetail As SmartCommand
        ' Holds the document headers of the current batch. Each row leads to its own line and
        ' payment queries.
        Dim dtDetail As DataTable
        Dim strSQL As StringBuilder
        ' Collects one self-confirm statement per document of the batch. They run only after the
        ' insert script has succeeded.
        Dim strSQLAcPostingConfirm As StringBuilder
        Dim drDetail As DataRow
        Dim objSmartCmd As SmartCommand
        ' Rebuilt per document with that document's number.
        Dim objCmdAcCsdAsDetail As SmartCommand
        ' Holds the line rows of the current document only.
        Dim dtAcCsdAsDetail As DataTable
        Dim drAcCsdAsDetail As DataRow
        Dim objCmdAcCsmPaymentAsDetail As SmartCommand
        ' Holds the payment rows of the current document only.
        Dim dtAcCsmPaymentAsDetail As DataTable
        Dim drAcCsmPaymentAsDetail As DataRow

        ' This uses the same batch list as manual summary mode, with TransactionDate, AcLocationID
        ' and AcConfirmSalesMID read from each row.
        objCmd = New SmartCommand("Exec pfSyncSQLAcConfirmSalesMSelect @AcCompanyID#s, @AcClientSocketSQLID#s")
        ' As in the summary routine, only company and socket are passed to the list procedure.
        objCmd.SetParameter("AcCompanyID", GetCompanyID)
        objCmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        ' An empty list skips the loop and leaves Maximum at 0, so nothing is posted or flagged.
        dtServerData = objCmd.ExecuteDataTable(eRscMaster)

        ' Reset before Maximum changes, so each run starts from zero.
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        ' Each row is one batch. A failed insert skips only that batch and leaves its IsSync value
        ' as it was.
        For Each drMaster In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            Application.DoEvents()

            ' In detail mode the header query returns individual documents for the date and
            ' location. Their lines and payments are fetched per document further down.
            objCmdAcCsmAsDetail = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmAsDetailSelect @DocumentDate#d, @AcLocationID#s")
            ' TransactionDate is passed on as read, time of day included. A DBNull throws here.
            objCmdAcCsmAsDetail.SetParameter("DocumentDate", Convert.ToDateTime(drMaster.Item("TransactionDate")))
            ' A DBNull location becomes an empty string rather than throwing.
            objCmdAcCsmAsDetail.SetParameter("AcLocationID", drMaster.Item("AcLocationID").ToString)

            ' Both builders are recreated per batch, so one batch's statements never carry over
            ' into the next.
            strSQL = New StringBuilder
            ' Recreated each batch together with strSQL.
            strSQLAcPostingConfirm = New StringBuilder
            ' Runs before any scripting, because its row count decides the transaction wrapper.
            dtDetail = objCmdAcCsmAsDetail.ExecuteDataTable(eRscMaster)
            ' BEGIN TRAN is added only when documents exist. The COMMIT after the loop tests the
            ' same count, so the two always pair.
            If dtDetail.Rows.Count > 0 Then
                ' NOCOUNT ON keeps the row-count messages of the many Exec lines out of the
                ' results.
                strSQL.AppendLine("SET NOCOUNT ON")
                ' XACT_ABORT ON means one failing statement rolls back every document in this
                ' batch, not just the one that failed.
                strSQL.AppendLine("SET XACT_ABORT ON")
                ' A single transaction covers every document of the batch. Documents are not
                ' committed one by one.
                strSQL.AppendLine("BEGIN TRAN")
            End If
            ' Script order per document is header, then its lines, then its payments. Documents
            ' follow one another in the order the query returned them.
            For Each drDetail In dtDetail.Rows
                'Build SQL Statement
                objSmartCmd = New SmartCommand("Exec pfICenterSyncAcCSMiCenterUploadInsert @DocumentNo#s, @CardID#s, @DocumentDate#d, @SalesPerson#s, @Area#s, @ShipVia#s, @ShipAttention#s, @ShipAddress1#s, @ShipAddress2#s, @ShipAddress3#s, @ShipAddress4#s, @ShipTel1#s, @ShipTel2#s, @Amount#n, @Discount#n, @Tax#n, @Remark#s, @JobNo#s, @ControlAccount#s, @ControlDepartment#s, @DiscountAccount#s, @DiscountDepartment#s, @TaxAccount#s, @TaxDepartment#s, @TrxDate#d, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Counter#s, @Mirror_Front#s, @Mirror_Side1#s, @Mirror_Side2#s, @Mirror_Side3#s, @Mirror_Back#s, @Mirror_7Half#s, @Mirror_Other#s, @Install_Front_By#s, @Install_Side1_By#s, @Install_Side2_By#s, @Install_Side3_By#s, @Install_Back_By#s, @Install_7Half_By#s, @Install_Other_By#s, @Mechanic#s, @NewMileage#n, @LastMileage#n, @SalesOrder#s, @Package#s, @Card#n, @CardAccount#s, @BankCharges#n, @BankChargesAcc#s, @Cash#n, @Other#n, @OtherAccount#s, @DepositDate#d, @ReceiptNo#s, @Deposit#n, @CashDepartment#s, @CashRemark#s, @CardDepartment#s, @CardRemark#s, @OtherDepartment#s, @OtherRemark#s, @BankChargesDept#s, @BankChargesRemark#s, @ServiceID#s, @ServiceDesc#s, @TableNo#s, @POSCash#n, @Terminal#s, @Cashier#s, @TotalQty#n, @IsHold#s, @Tax1#n, @Tax1Account#s, @Tax1Department#s, @BankChargesType#s, @ReceiptType#s, @AllowPoint#s, @Point1#n, @Point2#n, @Point3#n, @PointMethod#s, @CollectionDate#d, @Points#n, @PointAmount#n, @Currency#s, @ExchangeRate#n, @IsPOS#s, @ExcludeDiscount#s, @Void#s, @CreditTermLogin#s, @ControlComm#n, @CardComm#n, @OtherComm#n, @Change#n, @OtherBalAcc#s, @OtherBalDept#s, @VatDate#d, @VatTrxDate#d, @IsEnableVat#s, @IsVatInclude#s, @VatType#s, @VatRate#n, @ApprovalCode#s, @CardType#s, @SupervisorLogin#s, @DocumentTime#t, @CardNo#s, @OtherBalance#n, @Point4#n, @VoidLogin#s, @DiscountLogin#s, @HandPhone#s, @VoucherAccount#s, @VoucherDepartment#s, @Voucher#n, @VoucherRemark#s, @CouponAccount#s, @CouponDepartment#s, @Coupon#n, @CouponRemark#s, @IsMemDay#s, @IsMemBonus#s, @sAllowGST#s, @fGSTAmt#n, @fGSTRate#n, @GSTAcc#s, @GSTDept#s, @DeleteLogin#s, @fLocalGSTAmt#n, @IsOnlineVOC#s, @IsRoundCents#s, @RoundAmt#n, @RoundDept#s, @RoundAcc#s, @RefundReceiptNo#s, @IsGstReg#s, @IsGstPrice#s, @CentsAdj#n, @LocalCentsAdj#n, @fGstAdj#n, @fLocalGstAdj#n, @IsIntegrate#s, @DepositNo#s, @IsCheque#s")

                ' Exec takes these arguments by position, so the order of the placeholders must
                ' follow the procedure's parameter order.
                With objSmartCmd
                    ' This header number is reused for the document's line query, its lines, its
                    ' payment query and its confirm statement.
                    .SetParameter("DocumentNo", drDetail.Item("DocumentNo").ToString)
                    ' CardID is text. A numeric column would be sent in its culture-dependent
                    ' ToString form.
                    .SetParameter("CardID", drDetail.Item("CardID").ToString)
                    ' DocumentDate, like every date in this header, must be non-null, as
                    ' Convert.ToDateTime has no DBNull check.
                    .SetParameter("DocumentDate", Convert.ToDateTime(drDetail.Item("DocumentDate")))
                    .SetParameter("SalesPerson", drDetail.Item("SalesPerson").ToString)
                    .SetParameter("Area", drDetail.Item("Area").ToString)
                    .SetParameter("ShipVia", drDetail.Item("ShipVia").ToString)
                    .SetParameter("ShipAttention", drDetail.Item("ShipAttention").ToString)
                    .SetParameter("ShipAddress1", drDetail.Item("ShipAddress1").ToString)
                    .SetParameter("ShipAddress2", drDetail.Item("ShipAddress2").ToString)
                    .SetParameter("ShipAddress3", drDetail.Item("ShipAddress3").ToString)
                    .SetParameter("ShipAddress4", drDetail.Item("ShipAddress4").ToString)
                    .SetParameter("ShipTel1", drDetail.Item("ShipTel1").ToString)
                    .SetParameter("ShipTel2", drDetail.Item("ShipTel2").ToString)
                    ' Amount, Discount and Tax are required. A string column would be parsed under
                    ' the current culture.
                    .SetParameter("Amount", Convert.ToDecimal(drDetail.Item("Amount")))
                    .SetParameter("Discount", Convert.ToDecimal(drDetail.Item("Discount")))
                    .SetParameter("Tax", Convert.ToDecimal(drDetail.Item("Tax")))
                    .SetParameter("Remark", drDetail.Item("Remark").ToString)
                    .SetParameter("JobNo", drDetail.Item("JobNo").ToString)
                    ' The control, discount and tax account and department pairs are all text.
                    .SetParameter("ControlAccount", drDetail.Item("ControlAccount").ToString)
                    .SetParameter("ControlDepartment", drDetail.Item("ControlDepartment").ToString)
                    .SetParameter("DiscountAccount", drDetail.Item("DiscountAccount").ToString)
                    .SetParameter("DiscountDepartment", drDetail.Item("DiscountDepartment").ToString)
                    .SetParameter("TaxAccount", drDetail.Item("TaxAccount").ToString)
                    .SetParameter("TaxDepartment", drDetail.Item("TaxDepartment").ToString)
                    ' TrxDate is converted on its own. Nothing checks it against DocumentDate.
                    .SetParameter("TrxDate", Convert.ToDateTime(drDetail.Item("TrxDate")))
                    .SetParameter("CreateBy", drDetail.Item("CreateBy").ToString)
                    ' Create and edit dates come from the source row, not from Now as in the
                    ' confirm statement further down.
                    .SetParameter("CreateDate", Convert.ToDateTime(drDetail.Item("CreateDate")))
                    .SetParameter("EditBy", drDetail.Item("EditBy").ToString)
                    .SetParameter("EditDate", Convert.ToDateTime(drDetail.Item("EditDate")))
                    ' Counter and the Mirror_ and Install_ text fields turn a DBNull into an empty
                    ' string.
                    .SetParameter("Counter", drDetail.Item("Counter").ToString)
                    .SetParameter("Mirror_Front", drDetail.Item("Mirror_Front").ToString)
                    .SetParameter("Mirror_Side1", drDetail.Item("Mirror_Side1").ToString)
                    .SetParameter("Mirror_Side2", drDetail.Item("Mirror_Side2").ToString)
                    .SetParameter("Mirror_Side3", drDetail.Item("Mirror_Side3").ToString)
                    .SetParameter("Mirror_Back", drDetail.Item("Mirror_Back").ToString)
                    .SetParameter("Mirror_7Half", drDetail.Item("Mirror_7Half").ToString)
                    .SetParameter("Mirror_Other", drDetail.Item("Mirror_Other").ToString)
                    .SetParameter("Install_Front_By", drDetail.Item("Install_Front_By").ToString)
                    .SetParameter("Install_Side1_By", drDetail.Item("Install_Side1_By").ToString)
                    .SetParameter("Install_Side2_By", drDetail.Item("Install_Side2_By").ToString)
                    .SetParameter("Install_Side3_By", drDetail.Item("Install_Side3_By").ToString)
                    .SetParameter("Install_Back_By", drDetail.Item("Install_Back_By").ToString)
                    .SetParameter("Install_7Half_By", drDetail.Item("Install_7Half_By").ToString)
                    .SetParameter("Install_Other_By", drDetail.Item("Install_Other_By").ToString)
                    .SetParameter("Mechanic", drDetail.Item("Mechanic").ToString)
                    ' Convert.ToInt32 rounds half to even, so 12345.5 becomes 12346 and 12344.5
                    ' becomes 12344. Out-of-range values throw OverflowException.
                    .SetParameter("NewMileage", Convert.ToInt32(drDetail.Item("NewMileage")))
                    ' LastMileage follows the same rules as NewMileage, and the two are not
                    ' compared.
                    .SetParameter("LastMileage", Convert.ToInt32(drDetail.Item("LastMileage")))
                    .SetParameter("SalesOrder", drDetail.Item("SalesOrder").ToString)
                    .SetParameter("Package", drDetail.Item("Package").ToString)
                    ' Card, BankCharges, Cash and Other are required decimals, and zero is sent as
                    ' 0.
                    .SetParameter("Card", Convert.ToDecimal(drDetail.Item("Card")))
                    .SetParameter("CardAccount", drDetail.Item("CardAccount").ToString)
                    .SetParameter("BankCharges", Convert.ToDecimal(drDetail.Item("BankCharges")))
                    .SetParameter("BankChargesAcc", drDetail.Item("BankChargesAcc").ToString)
                    .SetParameter("Cash", Convert.ToDecimal(drDetail.Item("Cash")))
                    .SetParameter("Other", Convert.ToDecimal(drDetail.Item("Other")))
                    .SetParameter("OtherAccount", drDetail.Item("OtherAccount").ToString)
                    ' DepositDate must be non-null on every document.
                    .SetParameter("DepositDate", Convert.ToDateTime(drDetail.Item("DepositDate")))
                    .SetParameter("ReceiptNo", drDetail.Item("ReceiptNo").ToString)
                    ' Deposit is numeric, while DepositNo further down is text.
                    .SetParameter("Deposit", Convert.ToDecimal(drDetail.Item("Deposit")))
                    .SetParameter("CashDepartment", drDetail.Item("CashDepartment").ToString)
                    .SetParameter("CashRemark", drDetail.Item("CashRemark").ToString)
                    .SetParameter("CardDepartment", drDetail.Item("CardDepartment").ToString)
                    .SetParameter("CardRemark", drDetail.Item("CardRemark").ToString)
                    .SetParameter("OtherDepartment", drDetail.Item("OtherDepartment").ToString)
                    .SetParameter("OtherRemark", drDetail.Item("OtherRemark").ToString)
                    .SetParameter("BankChargesDept", drDetail.Item("BankChargesDept").ToString)
                    .SetParameter("BankChargesRemark", drDetail.Item("BankChargesRemark").ToString)
                    .SetParameter("ServiceID", drDetail.Item("ServiceID").ToString)
                    .SetParameter("ServiceDesc", drDetail.Item("ServiceDesc").ToString)
                    .SetParameter("TableNo", drDetail.Item("TableNo").ToString)
                    ' POSCash is a required decimal like Cash.
                    .SetParameter("POSCash", Convert.ToDecimal(drDetail.Item("POSCash")))
                    .SetParameter("Terminal", drDetail.Item("Terminal").ToString)
                    .SetParameter("Cashier", drDetail.Item("Cashier").ToString)
                    ' TotalQty stays decimal, so 2.5 is sent as 2.5.
                    .SetParameter("TotalQty", Convert.ToDecimal(drDetail.Item("TotalQty")))
                    .SetParameter("IsHold", drDetail.Item("IsHold").ToString)
                    .SetParameter("Tax1", Convert.ToDecimal(drDetail.Item("Tax1")))
                    .SetParameter("Tax1Account", drDetail.Item("Tax1Account").ToString)
                    .SetParameter("Tax1Department", drDetail.Item("Tax1Department").ToString)
                    .SetParameter("BankChargesType", drDetail.Item("BankChargesType").ToString)
                    .SetParameter("ReceiptType", drDetail.Item("ReceiptType").ToString)
                    .SetParameter("AllowPoint", drDetail.Item("AllowPoint").ToString)
                    ' Point1 to Point3 are required decimals.
                    .SetParameter("Point1", Convert.ToDecimal(drDetail.Item("Point1")))
                    .SetParameter("Point2", Convert.ToDecimal(drDetail.Item("Point2")))
                    .SetParameter("Point3", Convert.ToDecimal(drDetail.Item("Point3")))
                    .SetParameter("PointMethod", drDetail.Item("PointMethod").ToString)
                    ' CollectionDate must be non-null as well.
                    .SetParameter("CollectionDate", Convert.ToDateTime(drDetail.Item("CollectionDate")))
                    .SetParameter("Points", Convert.ToDecimal(drDetail.Item("Points")))
                    .SetParameter("PointAmount", Convert.ToDecimal(drDetail.Item("PointAmount")))
                    .SetParameter("Currency", drDetail.Item("Currency").ToString)
                    ' ExchangeRate keeps its full decimal precision.
                    .SetParameter("ExchangeRate", Convert.ToDecimal(drDetail.Item("ExchangeRate")))
                    .SetParameter("IsPOS", drDetail.Item("IsPOS").ToString)
                    .SetParameter("ExcludeDiscount", drDetail.Item("ExcludeDiscount").ToString)
                    .SetParameter("Void", drDetail.Item("Void").ToString)
                    .SetParameter("CreditTermLogin", drDetail.Item("CreditTermLogin").ToString)
                    ' The three commission values are sent as text despite their #n placeholders,
                    ' so a DBNull gives an empty string.
                    .SetParameter("ControlComm", drDetail.Item("ControlComm").ToString)
                    .SetParameter("CardComm", drDetail.Item("CardComm").ToString)
                    .SetParameter("OtherComm", drDetail.Item("OtherComm").ToString)
                    .SetParameter("Change", Convert.ToDecimal(drDetail.Item("Change")))
                    .SetParameter("OtherBalAcc", drDetail.Item("OtherBalAcc").ToString)
                    .SetParameter("OtherBalDept", drDetail.Item("OtherBalDept").ToString)
                    ' Both VAT dates must be non-null.
                    .SetParameter("VatDate", Convert.ToDateTime(drDetail.Item("VatDate")))
                    .SetParameter("VatTrxDate", Convert.ToDateTime(drDetail.Item("VatTrxDate")))
                    .SetParameter("IsEnableVat", drDetail.Item("IsEnableVat").ToString)
                    .SetParameter("IsVatInclude", drDetail.Item("IsVatInclude").ToString)
                    .SetParameter("VatType", drDetail.Item("VatType").ToString)
                    ' VatRate is text here, while fGSTRate below is decimal.
                    .SetParameter("VatRate", drDetail.Item("VatRate").ToString)
                    .SetParameter("ApprovalCode", drDetail.Item("ApprovalCode").ToString)
                    .SetParameter("CardType", drDetail.Item("CardType").ToString)
                    .SetParameter("SupervisorLogin", drDetail.Item("SupervisorLogin").ToString)
                    ' DocumentTime must be a date-time value or text that parses as one. A
                    ' TimeSpan throws InvalidCastException.
                    .SetParameter("DocumentTime", Convert.ToDateTime(drDetail.Item("DocumentTime")))
                    .SetParameter("CardNo", drDetail.Item("CardNo").ToString)
                    .SetParameter("OtherBalance", Convert.ToDecimal(drDetail.Item("OtherBalance")))
                    .SetParameter("Point4", Convert.ToDecimal(drDetail.Item("Point4")))
                    .SetParameter("VoidLogin", drDetail.Item("VoidLogin").ToString)
                    .SetParameter("DiscountLogin", drDetail.Item("DiscountLogin").ToString)
                    .SetParameter("HandPhone", drDetail.Item("HandPhone").ToString)
                    .SetParameter("VoucherAccount", drDetail.Item("VoucherAccount").ToString)
                    .SetParameter("VoucherDepartment", drDetail.Item("VoucherDepartment").ToString)
                    ' Voucher and Coupon are required decimals. Their accounts, departments and
                    ' remarks are text.
                    .SetParameter("Voucher", Convert.ToDecimal(drDetail.Item("Voucher")))
                    .SetParameter("VoucherRemark", drDetail.Item("VoucherRemark").ToString)
                    .SetParameter("CouponAccount", drDetail.Item("CouponAccount").ToString)
                    .SetParameter("CouponDepartment", drDetail.Item("CouponDepartment").ToString)
                    .SetParameter("Coupon", Convert.ToDecimal(drDetail.Item("Coupon")))
                    .SetParameter("CouponRemark", drDetail.Item("CouponRemark").ToString)
                    .SetParameter("IsMemDay", drDetail.Item("IsMemDay").ToString)
                    .SetParameter("IsMemBonus", drDetail.Item("IsMemBonus").ToString)
                    .SetParameter("sAllowGST", drDetail.Item("sAllowGST").ToString)
                    ' fGSTAmt and fGSTRate are required decimals, and GSTAcc and GSTDept are text.
                    .SetParameter("fGSTAmt", Convert.ToDecimal(drDetail.Item("fGSTAmt")))
                    .SetParameter("fGSTRate", Convert.ToDecimal(drDetail.Item("fGSTRate")))
                    .SetParameter("GSTAcc", drDetail.Item("GSTAcc").ToString)
                    .SetParameter("GSTDept", drDetail.Item("GSTDept").ToString)
                    .SetParameter("DeleteLogin", drDetail.Item("DeleteLogin").ToString)
                    .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drDetail.Item("fLocalGSTAmt")))
                    .SetParameter("IsOnlineVOC", drDetail.Item("IsOnlineVOC").ToString)
                    .SetParameter("IsRoundCents", drDetail.Item("IsRoundCents").ToString)
                    ' RoundAmt is required, and the rounding department and account are text.
                    .SetParameter("RoundAmt", Convert.ToDecimal(drDetail.Item("RoundAmt")))
                    .SetParameter("RoundDept", drDetail.Item("RoundDept").ToString)
                    .SetParameter("RoundAcc", drDetail.Item("RoundAcc").ToString)
                    .SetParameter("RefundReceiptNo", drDetail.Item("RefundReceiptNo").ToString)
                    .SetParameter("IsGstReg", drDetail.Item("IsGstReg").ToString)
                    .SetParameter("IsGstPrice", drDetail.Item("IsGstPrice").ToString)
                    ' The four adjustment values are required decimals.
                    .SetParameter("CentsAdj", Convert.ToDecimal(drDetail.Item("CentsAdj")))
                    .SetParameter("LocalCentsAdj", Convert.ToDecimal(drDetail.Item("LocalCentsAdj")))
                    .SetParameter("fGstAdj", Convert.ToDecimal(drDetail.Item("fGstAdj")))
                    .SetParameter("fLocalGstAdj", Convert.ToDecimal(drDetail.Item("fLocalGstAdj")))
                    .SetParameter("IsIntegrate", drDetail.Item("IsIntegrate").ToString)
                    .SetParameter("DepositNo", drDetail.Item("DepositNo").ToString)
                    ' IsCheque maps to the last positional argument of the header procedure.
                    .SetParameter("IsCheque", drDetail.Item("IsCheque").ToString)
                    ' This only appends script text. The header runs with the rest of the batch
                    ' further down.
                    strSQL.AppendLine(.GenerateScript(.SQL))
                End With

                'CallPost - AcCsd
                objCmdAcCsdAsDetail = New SmartCommand("Exec pfSyncSQLPostSalesAcCsdAsDetailSelect @DocumentNo#s")
                ' Lines are fetched by this header's DocumentNo and appended right after the
                ' header in the script.
                objCmdAcCsdAsDetail.SetParameter("DocumentNo", drDetail.Item("DocumentNo").ToString)

                ' Lines are queried once per header. A batch of 20 documents therefore runs 20
                ' line queries and 20 payment queries besides its single header query.
                dtAcCsdAsDetail = objCmdAcCsdAsDetail.ExecuteDataTable(eRscMaster)

                ' Lines are scripted in the order the query returns them, right after their
                ' header.
                For Each drAcCsdAsDetail In dtAcCsdAsDetail.Rows
                    ' The line insert uses the same procedure and placeholder list as in summary
                    ' mode.
                    objSmartCmd = New SmartCommand("Exec pfICenterSyncAcCSDiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @StockID#s, @Qty#n, @Cost#n, @Price#n, @Discount#n, @Notes#s, @Account#s, @Department#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Discount1#n, @Discount2#n, @CalTax#n, @Mechanic1#s, @Commission1#n, @Mechanic2#s, @Commission2#n, @UOM#s, @BaseUom#s, @Operator#s, @Conversion_Rate#n, @UomQty#n, @MatchType#s, @MatchDocument#s, @Item#n, @JobNo#s, @FOC#s, @StkPoint1#n, @StkPoint2#n, @StkPoint3#n, @StkPointMethod#s, @IsWeight#s, @MixID#s, @BatchNo#s, @ExpiryDate#d, @IsPwp#s, @IsFreeOne#s, @MinPriceLogin#s, @PriceCommissionRate#n, @TradeIn#s, @RefNo#s, @Brand#s, @ItemCardComm#n, @OriginalCost#n, @ISBN#s, @StkCurrency#s, @StkRate#n, @ForeignPrice#n, @GWeight#n, @ItemAmount#n, @ItemTotal#n, @NegativeQtyLogin#s, @RHeight#n, @RWidth#n, @RPrice#n, @RSquare#s, @StkPoint4#n, @StkPoints#n, @StkPointAmt#n, @IsWeightItem#s, @IsVoid#s, @Package#s, @PackageItemNo#n, @DiscountLogin#s, @recno#s, @FirstCost#n, @RowNo#n, @MinimumPrice#n, @PromoType#s, @SmCode#s, @IsMemDisc#s, @BonusRate#n, @fGSTAmt#n, @sIsGSTCom#s, @ChgPriceLogin#s, @MaxDiscPercD#n, @SuperDiscount#n, @SuperDiscountPerc#n, @fLocalGSTAmt#n, @MaxDiscD#n, @GSTAccD#s, @GSTRateD#n, @GSTDeptD#s, @PriceWGST#n, @PriceWOGST#n, @DiscWGST#n, @DiscWOGST#n, @ItemTotalWGST#n, @IsZeroPriceTradeIn#s, @IsSerialNoFrTradeIn#s, @sIsGSTItem#s")

                    With objSmartCmd
                        ' DocumentNo comes from the header row, not the line row. Every line is
                        ' therefore inserted under its header's number, whatever the line query
                        ' returns in its own DocumentNo column.
                        .SetParameter("DocumentNo", drDetail.Item("DocumentNo").ToString)
                        ' ItemNo is a required decimal on the line.
                        .SetParameter("ItemNo", Convert.ToDecimal(drAcCsdAsDetail.Item("ItemNo")))
                        .SetParameter("StockID", drAcCsdAsDetail.Item("StockID").ToString)
                        ' Qty, Cost, Price and Discount are required decimals.
                        .SetParameter("Qty", Convert.ToDecimal(drAcCsdAsDetail.Item("Qty")))
                        .SetParameter("Cost", Convert.ToDecimal(drAcCsdAsDetail.Item("Cost")))
                        .SetParameter("Price", Convert.ToDecimal(drAcCsdAsDetail.Item("Price")))
                        .SetParameter("Discount", Convert.ToDecimal(drAcCsdAsDetail.Item("Discount")))
                        .SetParameter("Notes", drAcCsdAsDetail.Item("Notes").ToString)
                        .SetParameter("Account", drAcCsdAsDetail.Item("Account").ToString)
                        .SetParameter("Department", drAcCsdAsDetail.Item("Department").ToString)
                        ' CreateBy and EditBy are the line's own values, not the fixed name of the
                        ' confirm statement.
                        .SetParameter("CreateBy", drAcCsdAsDetail.Item("CreateBy").ToString)
                        ' Line dates must be non-null.
                        .SetParameter("CreateDate", Convert.ToDateTime(drAcCsdAsDetail.Item("CreateDate")))
                        .SetParameter("EditBy", drAcCsdAsDetail.Item("EditBy").ToString)
                        .SetParameter("EditDate", Convert.ToDateTime(drAcCsdAsDetail.Item("EditDate")))
                        ' Discount1, Discount2 and CalTax are independent required decimals.
                        .SetParameter("Discount1", Convert.ToDecimal(drAcCsdAsDetail.Item("Discount1")))
                        .SetParameter("Discount2", Convert.ToDecimal(drAcCsdAsDetail.Item("Discount2")))
                        .SetParameter("CalTax", Convert.ToDecimal(drAcCsdAsDetail.Item("CalTax")))
                        ' Mechanic names are text and commissions are decimals.
                        .SetParameter("Mechanic1", drAcCsdAsDetail.Item("Mechanic1").ToString)
                        .SetParameter("Commission1", Convert.ToDecimal(drAcCsdAsDetail.Item("Commission1")))
                        .SetParameter("Mechanic2", drAcCsdAsDetail.Item("Mechanic2").ToString)
                        .SetParameter("Commission2", Convert.ToDecimal(drAcCsdAsDetail.Item("Commission2")))
                        ' Unit fields are text, and no conversion between units is done here.
                        .SetParameter("UOM", drAcCsdAsDetail.Item("UOM").ToString)
                        .SetParameter("BaseUom", drAcCsdAsDetail.Item("BaseUom").ToString)
                        .SetParameter("Operator", drAcCsdAsDetail.Item("Operator").ToString)
                        ' Conversion_Rate and UomQty are sent as read.
                        .SetParameter("Conversion_Rate", Convert.ToDecimal(drAcCsdAsDetail.Item("Conversion_Rate")))
                        .SetParameter("UomQty", Convert.ToDecimal(drAcCsdAsDetail.Item("UomQty")))
                        .SetParameter("MatchType", drAcCsdAsDetail.Item("MatchType").ToString)
                        .SetParameter("MatchDocument", drAcCsdAsDetail.Item("MatchDocument").ToString)
                        ' Item and ItemNo are converted separately, and both are required.
                        .SetParameter("Item", Convert.ToDecimal(drAcCsdAsDetail.Item("Item")))
                        .SetParameter("JobNo", drAcCsdAsDetail.Item("JobNo").ToString)
                        .SetParameter("FOC", drAcCsdAsDetail.Item("FOC").ToString)
                        ' Stock point values are required decimals.
                        .SetParameter("StkPoint1", Convert.ToDecimal(drAcCsdAsDetail.Item("StkPoint1")))
                        .SetParameter("StkPoint2", Convert.ToDecimal(drAcCsdAsDetail.Item("StkPoint2")))
                        .SetParameter("StkPoint3", Convert.ToDecimal(drAcCsdAsDetail.Item("StkPoint3")))
                        .SetParameter("StkPointMethod", drAcCsdAsDetail.Item("StkPointMethod").ToString)
                        .SetParameter("IsWeight", drAcCsdAsDetail.Item("IsWeight").ToString)
                        .SetParameter("MixID", drAcCsdAsDetail.Item("MixID").ToString)
                        .SetParameter("BatchNo", drAcCsdAsDetail.Item("BatchNo").ToString)
                        ' ExpiryDate must be non-null on every line.
                        .SetParameter("ExpiryDate", Convert.ToDateTime(drAcCsdAsDetail.Item("ExpiryDate")))
                        .SetParameter("IsPwp", drAcCsdAsDetail.Item("IsPwp").ToString)
                        .SetParameter("IsFreeOne", drAcCsdAsDetail.Item("IsFreeOne").ToString)
                        .SetParameter("MinPriceLogin", drAcCsdAsDetail.Item("MinPriceLogin").ToString)
                        .SetParameter("PriceCommissionRate", Convert.ToDecimal(drAcCsdAsDetail.Item("PriceCommissionRate")))
                        .SetParameter("TradeIn", drAcCsdAsDetail.Item("TradeIn").ToString)
                        ' The line's own RefNo column is used, while the confirm statement uses
                        ' the header number.
                        .SetParameter("RefNo", drAcCsdAsDetail.Item("RefNo").ToString)
                        .SetParameter("Brand", drAcCsdAsDetail.Item("Brand").ToString)
                        .SetParameter("ItemCardComm", Convert.ToDecimal(drAcCsdAsDetail.Item("ItemCardComm")))
                        .SetParameter("OriginalCost", Convert.ToDecimal(drAcCsdAsDetail.Item("OriginalCost")))
                        .SetParameter("ISBN", drAcCsdAsDetail.Item("ISBN").ToString)
                        .SetParameter("StkCurrency", drAcCsdAsDetail.Item("StkCurrency").ToString)
                        ' StkRate and ForeignPrice are required decimals, and StkCurrency is text.
                        .SetParameter("StkRate", Convert.ToDecimal(drAcCsdAsDetail.Item("StkRate")))
                        .SetParameter("ForeignPrice", Convert.ToDecimal(drAcCsdAsDetail.Item("ForeignPrice")))
                        .SetParameter("GWeight", Convert.ToDecimal(drAcCsdAsDetail.Item("GWeight")))
                        ' ItemAmount and ItemTotal are not recomputed from Qty and Price here.
                        .SetParameter("ItemAmount", Convert.ToDecimal(drAcCsdAsDetail.Item("ItemAmount")))
                        .SetParameter("ItemTotal", Convert.ToDecimal(drAcCsdAsDetail.Item("ItemTotal")))
                        .SetParameter("NegativeQtyLogin", drAcCsdAsDetail.Item("NegativeQtyLogin").ToString)
                        ' RHeight, RWidth and RPrice are required decimals.
                        .SetParameter("RHeight", Convert.ToDecimal(drAcCsdAsDetail.Item("RHeight")))
                        .SetParameter("RWidth", Convert.ToDecimal(drAcCsdAsDetail.Item("RWidth")))
                        .SetParameter("RPrice", Convert.ToDecimal(drAcCsdAsDetail.Item("RPrice")))
                        .SetParameter("RSquare", drAcCsdAsDetail.Item("RSquare").ToString)
                        .SetParameter("StkPoint4", Convert.ToDecimal(drAcCsdAsDetail.Item("StkPoint4")))
                        .SetParameter("StkPoints", Convert.ToDecimal(drAcCsdAsDetail.Item("StkPoints")))
                        .SetParameter("StkPointAmt", Convert.ToDecimal(drAcCsdAsDetail.Item("StkPointAmt")))
                        .SetParameter("IsWeightItem", drAcCsdAsDetail.Item("IsWeightItem").ToString)
                        .SetParameter("IsVoid", drAcCsdAsDetail.Item("IsVoid").ToString)
                        .SetParameter("Package", drAcCsdAsDetail.Item("Package").ToString)
                        ' PackageItemNo is a required decimal.
                        .SetParameter("PackageItemNo", Convert.ToDecimal(drAcCsdAsDetail.Item("PackageItemNo")))
                        .SetParameter("DiscountLogin", drAcCsdAsDetail.Item("DiscountLogin").ToString)
                        ' A blank RecNo, or DBNull which ToString makes blank, is replaced with
                        ' the ItemNo text of the same line.
                        If drAcCsdAsDetail.Item("RecNo").ToString = String.Empty Then
                            ' The fallback is the text form of ItemNo, for example 4 for an
                            ' integer column holding 4.
                            .SetParameter("RecNo", drAcCsdAsDetail.Item("ItemNo").ToString)
                        Else
                            ' A non-empty RecNo is sent as stored.
                            .SetParameter("RecNo", drAcCsdAsDetail.Item("RecNo").ToString)
                        End If
                        ' FirstCost, RowNo and MinimumPrice are required decimals.
                        .SetParameter("FirstCost", Convert.ToDecimal(drAcCsdAsDetail.Item("FirstCost")))
                        .SetParameter("RowNo", Convert.ToDecimal(drAcCsdAsDetail.Item("RowNo")))
                        .SetParameter("MinimumPrice", Convert.ToDecimal(drAcCsdAsDetail.Item("MinimumPrice")))
                        .SetParameter("PromoType", drAcCsdAsDetail.Item("PromoType").ToString)
                        .SetParameter("SmCode", drAcCsdAsDetail.Item("SmCode").ToString)
                        .SetParameter("IsMemDisc", drAcCsdAsDetail.Item("IsMemDisc").ToString)
                        ' BonusRate and fGSTAmt are required decimals.
                        .SetParameter("BonusRate", Convert.ToDecimal(drAcCsdAsDetail.Item("BonusRate")))
                        .SetParameter("fGSTAmt", Convert.ToDecimal(drAcCsdAsDetail.Item("fGSTAmt")))
                        .SetParameter("sIsGSTCom", drAcCsdAsDetail.Item("sIsGSTCom").ToString)
                        .SetParameter("ChgPriceLogin", drAcCsdAsDetail.Item("ChgPriceLogin").ToString)
                        ' MaxDiscPercD, SuperDiscount and SuperDiscountPerc are sent as read, with
                        ' no check against the line discount.
                        .SetParameter("MaxDiscPercD", Convert.ToDecimal(drAcCsdAsDetail.Item("MaxDiscPercD")))
                        .SetParameter("SuperDiscount", Convert.ToDecimal(drAcCsdAsDetail.Item("SuperDiscount")))
                        .SetParameter("SuperDiscountPerc", Convert.ToDecimal(drAcCsdAsDetail.Item("SuperDiscountPerc")))
                        .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drAcCsdAsDetail.Item("fLocalGSTAmt")))
                        .SetParameter("MaxDiscD", Convert.ToDecimal(drAcCsdAsDetail.Item("MaxDiscD")))
                        .SetParameter("GSTAccD", drAcCsdAsDetail.Item("GSTAccD").ToString)
                        ' GSTRateD is decimal, while its account and department are text.
                        .SetParameter("GSTRateD", Convert.ToDecimal(drAcCsdAsDetail.Item("GSTRateD")))
                        .SetParameter("GSTDeptD", drAcCsdAsDetail.Item("GSTDeptD").ToString)
                        ' The with-GST and without-GST figures are independent required decimals.
                        .SetParameter("PriceWGST", Convert.ToDecimal(drAcCsdAsDetail.Item("PriceWGST")))
                        .SetParameter("PriceWOGST", Convert.ToDecimal(drAcCsdAsDetail.Item("PriceWOGST")))
                        .SetParameter("DiscWGST", Convert.ToDecimal(drAcCsdAsDetail.Item("DiscWGST")))
                        .SetParameter("DiscWOGST", Convert.ToDecimal(drAcCsdAsDetail.Item("DiscWOGST")))
                        .SetParameter("ItemTotalWGST", Convert.ToDecimal(drAcCsdAsDetail.Item("ItemTotalWGST")))
                        .SetParameter("IsZeroPriceTradeIn", drAcCsdAsDetail.Item("IsZeroPriceTradeIn").ToString)
                        .SetParameter("IsSerialNoFrTradeIn", drAcCsdAsDetail.Item("IsSerialNoFrTradeIn").ToString)
                        ' sIsGSTItem fills the final positional argument.
                        .SetParameter("sIsGSTItem", drAcCsdAsDetail.Item("sIsGSTItem").ToString)
                        ' The line script follows its header's script inside the same transaction.
                        strSQL.AppendLine(.GenerateScript(.SQL))
                    End With
                Next

                'CallPost - AcCsmPayment
                objCmdAcCsmPaymentAsDetail = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmPaymentAsDetailSelect @DocumentNo#s")
                ' Payments are fetched per document and appended after that document's lines.
                objCmdAcCsmPaymentAsDetail.SetParameter("DocumentNo", drDetail.Item("DocumentNo").ToString)

                ' One payment query runs per document, after that document's lines have been
                ' scripted.
                dtAcCsmPaymentAsDetail = objCmdAcCsmPaymentAsDetail.ExecuteDataTable(eRscMaster)

                ' Payments are appended in the order the query returns them.
                For Each drAcCsmPaymentAsDetail In dtAcCsmPaymentAsDetail.Rows
                    ' This is the same 11-placeholder payment procedure as in summary mode.
                    objSmartCmd = New SmartCommand("Exec pfICenterSyncAcCSMPaymentiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @AcPaymentCode#s, @Amount#n, @CardNo#s, @ApprovalCode#s, @BankCharges#n, @BankName#s, @CardName#s, @PaymentType#s, @GLCode#s")

                    With objSmartCmd
                        ' Unlike the lines above, DocumentNo here comes from the payment row, not
                        ' the header row.
                        .SetParameter("DocumentNo", drAcCsmPaymentAsDetail.Item("DocumentNo").ToString)
                        ' ItemNo is text here, so a DBNull becomes empty instead of throwing.
                        .SetParameter("ItemNo", drAcCsmPaymentAsDetail.Item("ItemNo").ToString)
                        .SetParameter("AcPaymentCode", drAcCsmPaymentAsDetail.Item("AcPaymentCode").ToString)
                        ' The text form is parsed under the current culture. A DBNull becomes an
                        ' empty string and throws FormatException.
                        .SetParameter("Amount", Convert.ToDecimal(drAcCsmPaymentAsDetail.Item("Amount").ToString))
                        ' CardNo and ApprovalCode are text.
                        .SetParameter("CardNo", drAcCsmPaymentAsDetail.Item("CardNo").ToString)
                        .SetParameter("ApprovalCode", drAcCsmPaymentAsDetail.Item("ApprovalCode").ToString)
                        ' BankCharges is parsed from its text form under the current culture, so a
                        ' DBNull throws FormatException.
                        .SetParameter("BankCharges", Convert.ToDecimal(drAcCsmPaymentAsDetail.Item("BankCharges").ToString))
                        ' Bank and card names, payment type and GL code are text.
                        .SetParameter("BankName", drAcCsmPaymentAsDetail.Item("BankName").ToString)
                        .SetParameter("CardName", drAcCsmPaymentAsDetail.Item("CardName").ToString)
                        .SetParameter("PaymentType", drAcCsmPaymentAsDetail.Item("PaymentType").ToString)
                        .SetParameter("GLCode", drAcCsmPaymentAsDetail.Item("GLCode").ToString)
                        ' Payments close this document's part of the script, and the next
                        ' document's header follows.
                        strSQL.AppendLine(.GenerateScript(.SQL))
                    End With
                Next

                'Call posting - AcCsmConfirm
                objSmartCmd = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmConfirm @DocumentNo#s, @RefNo#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n")

                ' In detail mode each document confirms itself: DocumentNo and RefNo are both the
                ' header's number, and there is one confirm call per document.
                With objSmartCmd
                    .SetParameter("DocumentNo", drDetail.Item("DocumentNo").ToString)
                    .SetParameter("RefNo", drDetail.Item("DocumentNo").ToString)
                    .SetParameter("CreateBy", "i-Center")
                    ' CreateDate and EditDate each read Now separately, so they can differ by a
                    ' few ticks. Both are local time.
                    .SetParameter("CreateDate", Now)
                    .SetParameter("EditBy", "i-Center")
                    .SetParameter("EditDate", Now)
                    ' Stamp is 0, as in every other confirm statement here.
                    .SetParameter("Stamp", 0)
                    ' The statement goes to the confirm builder, not into the transaction, so it
                    ' is only sent after the insert script succeeds.
                    strSQLAcPostingConfirm.AppendLine(.GenerateScript(.SQL))
                End With
            Next
            ' This matches the BEGIN TRAN above. Both depend on dtDetail having rows.
            If dtDetail.Rows.Count > 0 Then
                strSQL.AppendLine("COMMIT")
            End If

            ' A failed insert is recorded in eRscMaster and not rethrown. The confirmations and
            ' the IsSync flag for this batch are then skipped.
            Try
                ' Disposed on every exit from the block, including Continue For.
                Using objSQLCmd As New SqlClient.SqlCommand With {.CommandType = CommandType.Text}
                    With objSQLCmd
                        ' With no documents the text is empty, yet it is still passed to
                        ' ExecuteNonQuery.
                        .CommandText = strSQL.ToString
                        ' CommandTimeout is in seconds, so the batch may run for up to 60000 s,
                        ' about 16.7 hours.
                        .CommandTimeout = 60000
                        ' The errors this call returns are added to eRscMaster, and a failed batch
                        ' skips the steps below for it, as an exception does.
                        Dim eRscSQL As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(objSQLCmd)
                        ' An error list with entries is treated like an exception: it is logged,
                        ' and the rest of the batch is skipped.
                        If eRscSQL.Count > 0 Then
                            eRscMaster.Add(eRscSQL.Text)
                            ' Skipping here leaves the batch unflagged, so its IsSync value stays
                            ' as it was.
                            Continue For
                        End If
                    End With
                End Using
            Catch ex As Exception
                ' The prefix tells insert failures apart from confirm failures.
                eRscMaster.Add("Unable to insert record to SmartSQL." & vbCrLf & ex.ToString)
                ' Continue For from the Catch goes straight to the next batch.
                Continue For
            End Try

            'Call posting - AcCsmConfirm
            Try
                ' All per-document confirm calls for the batch run together through SmartCommand,
                ' after the SQL insert and outside its transaction.
                objSmartCmd = New SmartCommand(strSQLAcPostingConfirm.ToString)
                ' Every confirm statement of the batch runs as one SmartCommand. eRscMaster is
                ' passed so that the errors it reports land in the same list.
                objSmartCmd.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                ' A confirm failure is only logged, and the IsSync update still follows.
                eRscMaster.Add("Unable to insert record to AcCsmConfirm." & vbCrLf & ex.ToString)
            End Try


            'Update SONO
            objCmd = New SmartCommand("")
            ' The batch is flagged once its insert has run and its confirm script has been
            ' attempted. A failed insert skips this update; a failed confirm is only logged.
            objCmd.SQL = "Update AcConfirmSalesM Set IsSync='Y' WHERE AcConfirmSalesMID = @AcConfirmSalesMID#s"
            ' The flag is keyed by the batch row's AcConfirmSalesMID, passed as text.
            objCmd.SetParameter("AcConfirmSalesMID", drMaster.Item("AcConfirmSalesMID").ToString)
            ' This runs outside any Try, so an exception here ends the routine and leaves later
            ' batches unposted.
            objCmd.ExecuteNonQueryCommand(eRscMaster)
        Next
    End Sub

    ''' <summary>
    ''' For each row of the summary confirm list for this company and socket, this posts the day's
    ''' summary headers, lines and payments as one SQL script and then confirms the documents. No
    ''' batch flag is written in this mode.
    ''' </summary>
    Private Sub DoAutoPostingInSummary(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        ' Used only for the outer list query, because auto modes write no IsSync update.
        Dim objCmd As SmartCommand
        Dim drMaster As DataRow
        ' Holds the confirm list rows for the current date and location.
        Dim dtConfirmSales As DataTable
        ' Holds the summary header rows for the current date and location.
        Dim dtDetail As DataTable
        ' Holds the line rows for the date and location, as in manual summary mode.
        Dim dtConfirmData As DataTable
        Dim dtPayment As DataTable
        Dim drDetail As DataRow
        ' Holds the insert script of one list row, which is sent through SmartSQLClient.
        Dim strSQL As StringBuilder
        ' Holds the confirm statements of one row, which are sent only if the insert succeeded.
        Dim strSQLAcCsmConfirm As StringBuilder
        Dim objSmartCmd As SmartCommand
        Dim drConfirmData As DataRow
        Dim objCmdAcCsmAsSummary As SmartCommand
        Dim objCmdAcCsdAsSummary As SmartCommand
        Dim objCmdAcCsmPaymentAsSummary As SmartCommand
        Dim objCmdAcCsmToConfirmSelectAsSummary As SmartCommand
        Dim drPayment As DataRow

        ' Auto summary mode takes its rows from this list instead of AcConfirmSalesM. Each row
        ' must supply DocumentDate and AcLocationID.
        objCmd = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmToConfirmSelectAsSummary @AcCompanyID#s, @AcClientSocketSQLID#s")
        ' Company and socket are the only filters given to the list procedure.
        objCmd.SetParameter("AcCompanyID", GetCompanyID)
        objCmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        ' An empty list skips the loop, so nothing is inserted or confirmed.
        dtServerData = objCmd.ExecuteDataTable(eRscMaster)

        ' Reset to zero for this run.
        pbarMaster.Position = 0
        ' One step per list row.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        ' Each row names one date and location. An insert failure skips only that row.
        For Each drMaster In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            Application.DoEvents()

            'AcCsmAsSummary
            objCmdAcCsmAsSummary = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmAsSummarySelect @DocumentDate#d, @AcLocationID#s")
            ' Here the date comes from DocumentDate, whereas the manual modes read TransactionDate
            ' from their batch rows. A null value throws in Convert.ToDateTime.
            objCmdAcCsmAsSummary.SetParameter("DocumentDate", Convert.ToDateTime(drMaster.Item("DocumentDate")))
            ' A DBNull location is sent as an empty string.
            objCmdAcCsmAsSummary.SetParameter("AcLocationID", drMaster.Item("AcLocationID").ToString)

            'AcCsmAsSummary ==> AcCsd
            objCmdAcCsdAsSummary = New SmartCommand("Exec pfSyncSQLPostSalesAcCsdAsSummarySelect @DocumentDate#d, @AcLocationID#s")
            ' Line rows for the same date and location.
            objCmdAcCsdAsSummary.SetParameter("DocumentDate", Convert.ToDateTime(drMaster.Item("DocumentDate")))
            objCmdAcCsdAsSummary.SetParameter("AcLocationID", drMaster.Item("AcLocationID").ToString)

            ' Payment rows for the same date and location.
            objCmdAcCsmPaymentAsSummary = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmPaymentAsSummarySelect @DocumentDate#d, @AcLocationID#s")
            objCmdAcCsmPaymentAsSummary.SetParameter("DocumentDate", Convert.ToDateTime(drMaster.Item("DocumentDate")))
            objCmdAcCsmPaymentAsSummary.SetParameter("AcLocationID", drMaster.Item("AcLocationID").ToString)

            ' The Ex confirm query takes date and location, while the list query above takes
            ' company and socket.
            objCmdAcCsmToConfirmSelectAsSummary = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmToConfirmSelectAsSummaryEx @DocumentDate#d, @AcLocationID#s")
            ' The same date as the other three queries, so all four cover the same day.
            objCmdAcCsmToConfirmSelectAsSummary.SetParameter("DocumentDate", Convert.ToDateTime(drMaster.Item("DocumentDate")))
            objCmdAcCsmToConfirmSelectAsSummary.SetParameter("AcLocationID", drMaster.Item("AcLocationID").ToString)

            ' Each row gets fresh builders, so its script and confirmations stand alone.
            strSQL = New StringBuilder
            ' Recreated for each row along with strSQL.
            strSQLAcCsmConfirm = New StringBuilder
            ' Executed before scripting, because its row count decides the wrapper.
            dtDetail = objCmdAcCsmAsSummary.ExecuteDataTable(eRscMaster)
            ' The transaction wrapper depends on summary headers existing. The COMMIT after the
            ' payment loop uses the same test.
            If dtDetail.Rows.Count > 0 Then
                ' NOCOUNT suppresses the per-statement row counts of this script.
                strSQL.AppendLine("SET NOCOUNT ON")
                ' Under XACT_ABORT ON, any error in the batch rolls back all headers, lines and
                ' payments for this date and location.
                strSQL.AppendLine("SET XACT_ABORT ON")
                ' One transaction holds all headers, lines and payments of this date and location.
                strSQL.AppendLine("BEGIN TRAN")
            End If
            ' One Exec line per summary header is appended. Lines and payments for the whole day
            ' are added after this loop.
            For Each drDetail In dtDetail.Rows
                'Build SQL Statement
                objSmartCmd = New SmartCommand("Exec pfICenterSyncAcCSMiCenterUploadInsert @DocumentNo#s, @CardID#s, @DocumentDate#d, @SalesPerson#s, @Area#s, @ShipVia#s, @ShipAttention#s, @ShipAddress1#s, @ShipAddress2#s, @ShipAddress3#s, @ShipAddress4#s, @ShipTel1#s, @ShipTel2#s, @Amount#n, @Discount#n, @Tax#n, @Remark#s, @JobNo#s, @ControlAccount#s, @ControlDepartment#s, @DiscountAccount#s, @DiscountDepartment#s, @TaxAccount#s, @TaxDepartment#s, @TrxDate#d, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Counter#s, @Mirror_Front#s, @Mirror_Side1#s, @Mirror_Side2#s, @Mirror_Side3#s, @Mirror_Back#s, @Mirror_7Half#s, @Mirror_Other#s, @Install_Front_By#s, @Install_Side1_By#s, @Install_Side2_By#s, @Install_Side3_By#s, @Install_Back_By#s, @Install_7Half_By#s, @Install_Other_By#s, @Mechanic#s, @NewMileage#n, @LastMileage#n, @SalesOrder#s, @Package#s, @Card#n, @CardAccount#s, @BankCharges#n, @BankChargesAcc#s, @Cash#n, @Other#n, @OtherAccount#s, @DepositDate#d, @ReceiptNo#s, @Deposit#n, @CashDepartment#s, @CashRemark#s, @CardDepartment#s, @CardRemark#s, @OtherDepartment#s, @OtherRemark#s, @BankChargesDept#s, @BankChargesRemark#s, @ServiceID#s, @ServiceDesc#s, @TableNo#s, @POSCash#n, @Terminal#s, @Cashier#s, @TotalQty#n, @IsHold#s, @Tax1#n, @Tax1Account#s, @Tax1Department#s, @BankChargesType#s, @ReceiptType#s, @AllowPoint#s, @Point1#n, @Point2#n, @Point3#n, @PointMethod#s, @CollectionDate#d, @Points#n, @PointAmount#n, @Currency#s, @ExchangeRate#n, @IsPOS#s, @ExcludeDiscount#s, @Void#s, @CreditTermLogin#s, @ControlComm#n, @CardComm#n, @OtherComm#n, @Change#n, @OtherBalAcc#s, @OtherBalDept#s, @VatDate#d, @VatTrxDate#d, @IsEnableVat#s, @IsVatInclude#s, @VatType#s, @VatRate#n, @ApprovalCode#s, @CardType#s, @SupervisorLogin#s, @DocumentTime#t, @CardNo#s, @OtherBalance#n, @Point4#n, @VoidLogin#s, @DiscountLogin#s, @HandPhone#s, @VoucherAccount#s, @VoucherDepartment#s, @Voucher#n, @VoucherRemark#s, @CouponAccount#s, @CouponDepartment#s, @Coupon#n, @CouponRemark#s, @IsMemDay#s, @IsMemBonus#s, @sAllowGST#s, @fGSTAmt#n, @fGSTRate#n, @GSTAcc#s, @GSTDept#s, @DeleteLogin#s, @fLocalGSTAmt#n, @IsOnlineVOC#s, @IsRoundCents#s, @RoundAmt#n, @RoundDept#s, @RoundAcc#s, @RefundReceiptNo#s, @IsGstReg#s, @IsGstPrice#s, @CentsAdj#n, @LocalCentsAdj#n, @fGstAdj#n, @fLocalGstAdj#n, @IsIntegrate#s, @DepositNo#s, @IsCheque#s")

                ' The order of the placeholders sets which procedure parameter receives each
                ' value, since Exec binds them by position.
                With objSmartCmd
                    ' The last header's number in dtDetail becomes the RefNo of every confirm
                    ' statement for this row.
                    .SetParameter("DocumentNo", drDetail.Item("DocumentNo").ToString)
                    ' CardID is text. Non-text columns would be sent in their culture-dependent
                    ' ToString form.
                    .SetParameter("CardID", drDetail.Item("CardID").ToString)
                    ' The header's DocumentDate is required, like every date here.
                    .SetParameter("DocumentDate", Convert.ToDateTime(drDetail.Item("DocumentDate")))
                    .SetParameter("SalesPerson", drDetail.Item("SalesPerson").ToString)
                    .SetParameter("Area", drDetail.Item("Area").ToString)
                    .SetParameter("ShipVia", drDetail.Item("ShipVia").ToString)
                    .SetParameter("ShipAttention", drDetail.Item("ShipAttention").ToString)
                    .SetParameter("ShipAddress1", drDetail.Item("ShipAddress1").ToString)
                    .SetParameter("ShipAddress2", drDetail.Item("ShipAddress2").ToString)
                    .SetParameter("ShipAddress3", drDetail.Item("ShipAddress3").ToString)
                    .SetParameter("ShipAddress4", drDetail.Item("ShipAddress4").ToString)
                    .SetParameter("ShipTel1", drDetail.Item("ShipTel1").ToString)
                    .SetParameter("ShipTel2", drDetail.Item("ShipTel2").ToString)
                    ' Amount, Discount and Tax are required decimals.
                    .SetParameter("Amount", Convert.ToDecimal(drDetail.Item("Amount")))
                    .SetParameter("Discount", Convert.ToDecimal(drDetail.Item("Discount")))
                    .SetParameter("Tax", Convert.ToDecimal(drDetail.Item("Tax")))
                    .SetParameter("Remark", drDetail.Item("Remark").ToString)
                    .SetParameter("JobNo", drDetail.Item("JobNo").ToString)
                    ' The account and department pairs are text.
                    .SetParameter("ControlAccount", drDetail.Item("ControlAccount").ToString)
                    .SetParameter("ControlDepartment", drDetail.Item("ControlDepartment").ToString)
                    .SetParameter("DiscountAccount", drDetail.Item("DiscountAccount").ToString)
                    .SetParameter("DiscountDepartment", drDetail.Item("DiscountDepartment").ToString)
                    .SetParameter("TaxAccount", drDetail.Item("TaxAccount").ToString)
                    .SetParameter("TaxDepartment", drDetail.Item("TaxDepartment").ToString)
                    ' TrxDate is sent beside DocumentDate, with no check between the two.
                    .SetParameter("TrxDate", Convert.ToDateTime(drDetail.Item("TrxDate")))
                    .SetParameter("CreateBy", drDetail.Item("CreateBy").ToString)
                    ' Create and edit dates come from the row, not from Now.
                    .SetParameter("CreateDate", Convert.ToDateTime(drDetail.Item("CreateDate")))
                    .SetParameter("EditBy", drDetail.Item("EditBy").ToString)
                    .SetParameter("EditDate", Convert.ToDateTime(drDetail.Item("EditDate")))
                    ' Counter and the Mirror_ and Install_ values are text.
                    .SetParameter("Counter", drDetail.Item("Counter").ToString)
                    .SetParameter("Mirror_Front", drDetail.Item("Mirror_Front").ToString)
                    .SetParameter("Mirror_Side1", drDetail.Item("Mirror_Side1").ToString)
                    .SetParameter("Mirror_Side2", drDetail.Item("Mirror_Side2").ToString)
                    .SetParameter("Mirror_Side3", drDetail.Item("Mirror_Side3").ToString)
                    .SetParameter("Mirror_Back", drDetail.Item("Mirror_Back").ToString)
                    .SetParameter("Mirror_7Half", drDetail.Item("Mirror_7Half").ToString)
                    .SetParameter("Mirror_Other", drDetail.Item("Mirror_Other").ToString)
                    .SetParameter("Install_Front_By", drDetail.Item("Install_Front_By").ToString)
                    .SetParameter("Install_Side1_By", drDetail.Item("Install_Side1_By").ToString)
                    .SetParameter("Install_Side2_By", drDetail.Item("Install_Side2_By").ToString)
                    .SetParameter("Install_Side3_By", drDetail.Item("Install_Side3_By").ToString)
                    .SetParameter("Install_Back_By", drDetail.Item("Install_Back_By").ToString)
                    .SetParameter("Install_7Half_By", drDetail.Item("Install_7Half_By").ToString)
                    .SetParameter("Install_Other_By", drDetail.Item("Install_Other_By").ToString)
                    .SetParameter("Mechanic", drDetail.Item("Mechanic").ToString)
                    ' Fractional mileage is rounded half to even by Convert.ToInt32: 12345.5 gives
                    ' 12346. Values beyond the Int32 range throw.
                    .SetParameter("NewMileage", Convert.ToInt32(drDetail.Item("NewMileage")))
                    ' LastMileage follows the conversion rules of NewMileage.
                    .SetParameter("LastMileage", Convert.ToInt32(drDetail.Item("LastMileage")))
                    .SetParameter("SalesOrder", drDetail.Item("SalesOrder").ToString)
                    .SetParameter("Package", drDetail.Item("Package").ToString)
                    ' Card, BankCharges, Cash and Other are required decimals.
                    .SetParameter("Card", Convert.ToDecimal(drDetail.Item("Card")))
                    .SetParameter("CardAccount", drDetail.Item("CardAccount").ToString)
                    .SetParameter("BankCharges", Convert.ToDecimal(drDetail.Item("BankCharges")))
                    .SetParameter("BankChargesAcc", drDetail.Item("BankChargesAcc").ToString)
                    .SetParameter("Cash", Convert.ToDecimal(drDetail.Item("Cash")))
                    .SetParameter("Other", Convert.ToDecimal(drDetail.Item("Other")))
                    .SetParameter("OtherAccount", drDetail.Item("OtherAccount").ToString)
                    ' DepositDate must be non-null.
                    .SetParameter("DepositDate", Convert.ToDateTime(drDetail.Item("DepositDate")))
                    .SetParameter("ReceiptNo", drDetail.Item("ReceiptNo").ToString)
                    .SetParameter("Deposit", Convert.ToDecimal(drDetail.Item("Deposit")))
                    .SetParameter("CashDepartment", drDetail.Item("CashDepartment").ToString)
                    .SetParameter("CashRemark", drDetail.Item("CashRemark").ToString)
                    .SetParameter("CardDepartment", drDetail.Item("CardDepartment").ToString)
                    .SetParameter("CardRemark", drDetail.Item("CardRemark").ToString)
                    .SetParameter("OtherDepartment", drDetail.Item("OtherDepartment").ToString)
                    .SetParameter("OtherRemark", drDetail.Item("OtherRemark").ToString)
                    .SetParameter("BankChargesDept", drDetail.Item("BankChargesDept").ToString)
                    .SetParameter("BankChargesRemark", drDetail.Item("BankChargesRemark").ToString)
                    ' The service and table fields are text.
                    .SetParameter("ServiceID", drDetail.Item("ServiceID").ToString)
                    .SetParameter("ServiceDesc", drDetail.Item("ServiceDesc").ToString)
                    .SetParameter("TableNo", drDetail.Item("TableNo").ToString)
                    ' POSCash is a required decimal.
                    .SetParameter("POSCash", Convert.ToDecimal(drDetail.Item("POSCash")))
                    .SetParameter("Terminal", drDetail.Item("Terminal").ToString)
                    .SetParameter("Cashier", drDetail.Item("Cashier").ToString)
                    ' TotalQty remains decimal, fractional values included.
                    .SetParameter("TotalQty", Convert.ToDecimal(drDetail.Item("TotalQty")))
                    .SetParameter("IsHold", drDetail.Item("IsHold").ToString)
                    .SetParameter("Tax1", Convert.ToDecimal(drDetail.Item("Tax1")))
                    .SetParameter("Tax1Account", drDetail.Item("Tax1Account").ToString)
                    .SetParameter("Tax1Department", drDetail.Item("Tax1Department").ToString)
                    .SetParameter("BankChargesType", drDetail.Item("BankChargesType").ToString)
                    .SetParameter("ReceiptType", drDetail.Item("ReceiptType").ToString)
                    .SetParameter("AllowPoint", drDetail.Item("AllowPoint").ToString)
                    ' Point1 to Point3 are required decimals.
                    .SetParameter("Point1", Convert.ToDecimal(drDetail.Item("Point1")))
                    .SetParameter("Point2", Convert.ToDecimal(drDetail.Item("Point2")))
                    .SetParameter("Point3", Convert.ToDecimal(drDetail.Item("Point3")))
                    .SetParameter("PointMethod", drDetail.Item("PointMethod").ToString)
                    ' CollectionDate must be non-null.
                    .SetParameter("CollectionDate", Convert.ToDateTime(drDetail.Item("CollectionDate")))
                    .SetParameter("Points", Convert.ToDecimal(drDetail.Item("Points")))
                    .SetParameter("PointAmount", Convert.ToDecimal(drDetail.Item("PointAmount")))
                    .SetParameter("Currency", drDetail.Item("Currency").ToString)
                    ' ExchangeRate keeps its full decimal precision.
                    .SetParameter("ExchangeRate", Convert.ToDecimal(drDetail.Item("ExchangeRate")))
                    .SetParameter("IsPOS", drDetail.Item("IsPOS").ToString)
                    .SetParameter("ExcludeDiscount", drDetail.Item("ExcludeDiscount").ToString)
                    .SetParameter("Void", drDetail.Item("Void").ToString)
                    .SetParameter("CreditTermLogin", drDetail.Item("CreditTermLogin").ToString)
                    ' The commission values are sent as text, so a DBNull becomes empty.
                    .SetParameter("ControlComm", drDetail.Item("ControlComm").ToString)
                    .SetParameter("CardComm", drDetail.Item("CardComm").ToString)
                    .SetParameter("OtherComm", drDetail.Item("OtherComm").ToString)
                    .SetParameter("Change", Convert.ToDecimal(drDetail.Item("Change")))
                    .SetParameter("OtherBalAcc", drDetail.Item("OtherBalAcc").ToString)
                    .SetParameter("OtherBalDept", drDetail.Item("OtherBalDept").ToString)
                    ' Both VAT dates are required.
                    .SetParameter("VatDate", Convert.ToDateTime(drDetail.Item("VatDate")))
                    .SetParameter("VatTrxDate", Convert.ToDateTime(drDetail.Item("VatTrxDate")))
                    .SetParameter("IsEnableVat", drDetail.Item("IsEnableVat").ToString)
                    .SetParameter("IsVatInclude", drDetail.Item("IsVatInclude").ToString)
                    .SetParameter("VatType", drDetail.Item("VatType").ToString)
                    ' VatRate is text, while fGSTRate is decimal.
                    .SetParameter("VatRate", drDetail.Item("VatRate").ToString)
                    .SetParameter("ApprovalCode", drDetail.Item("ApprovalCode").ToString)
                    .SetParameter("CardType", drDetail.Item("CardType").ToString)
                    .SetParameter("SupervisorLogin", drDetail.Item("SupervisorLogin").ToString)
                    ' DocumentTime needs a date-time or text that parses as one, and a TimeSpan
                    ' throws.
                    .SetParameter("DocumentTime", Convert.ToDateTime(drDetail.Item("DocumentTime")))
                    .SetParameter("CardNo", drDetail.Item("CardNo").ToString)
                    .SetParameter("OtherBalance", Convert.ToDecimal(drDetail.Item("OtherBalance")))
                    .SetParameter("Point4", Convert.ToDecimal(drDetail.Item("Point4")))
                    .SetParameter("VoidLogin", drDetail.Item("VoidLogin").ToString)
                    .SetParameter("DiscountLogin", drDetail.Item("DiscountLogin").ToString)
                    .SetParameter("HandPhone", drDetail.Item("HandPhone").ToString)
                    .SetParameter("VoucherAccount", drDetail.Item("VoucherAccount").ToString)
                    .SetParameter("VoucherDepartment", drDetail.Item("VoucherDepartment").ToString)
                    ' Voucher and Coupon are required decimals.
                    .SetParameter("Voucher", Convert.ToDecimal(drDetail.Item("Voucher")))
                    .SetParameter("VoucherRemark", drDetail.Item("VoucherRemark").ToString)
                    .SetParameter("CouponAccount", drDetail.Item("CouponAccount").ToString)
                    .SetParameter("CouponDepartment", drDetail.Item("CouponDepartment").ToString)
                    .SetParameter("Coupon", Convert.ToDecimal(drDetail.Item("Coupon")))
                    .SetParameter("CouponRemark", drDetail.Item("CouponRemark").ToString)
                    .SetParameter("IsMemDay", drDetail.Item("IsMemDay").ToString)
                    .SetParameter("IsMemBonus", drDetail.Item("IsMemBonus").ToString)
                    .SetParameter("sAllowGST", drDetail.Item("sAllowGST").ToString)
                    ' The GST amounts and rate are required decimals.
                    .SetParameter("fGSTAmt", Convert.ToDecimal(drDetail.Item("fGSTAmt")))
                    .SetParameter("fGSTRate", Convert.ToDecimal(drDetail.Item("fGSTRate")))
                    .SetParameter("GSTAcc", drDetail.Item("GSTAcc").ToString)
                    .SetParameter("GSTDept", drDetail.Item("GSTDept").ToString)
                    .SetParameter("DeleteLogin", drDetail.Item("DeleteLogin").ToString)
                    .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drDetail.Item("fLocalGSTAmt")))
                    .SetParameter("IsOnlineVOC", drDetail.Item("IsOnlineVOC").ToString)
                    .SetParameter("IsRoundCents", drDetail.Item("IsRoundCents").ToString)
                    ' RoundAmt is a required decimal.
                    .SetParameter("RoundAmt", Convert.ToDecimal(drDetail.Item("RoundAmt")))
                    .SetParameter("RoundDept", drDetail.Item("RoundDept").ToString)
                    .SetParameter("RoundAcc", drDetail.Item("RoundAcc").ToString)
                    .SetParameter("RefundReceiptNo", drDetail.Item("RefundReceiptNo").ToString)
                    .SetParameter("IsGstReg", drDetail.Item("IsGstReg").ToString)
                    .SetParameter("IsGstPrice", drDetail.Item("IsGstPrice").ToString)
                    ' The adjustment values are required decimals.
                    .SetParameter("CentsAdj", Convert.ToDecimal(drDetail.Item("CentsAdj")))
                    .SetParameter("LocalCentsAdj", Convert.ToDecimal(drDetail.Item("LocalCentsAdj")))
                    .SetParameter("fGstAdj", Convert.ToDecimal(drDetail.Item("fGstAdj")))
                    .SetParameter("fLocalGstAdj", Convert.ToDecimal(drDetail.Item("fLocalGstAdj")))
                    .SetParameter("IsIntegrate", drDetail.Item("IsIntegrate").ToString)
                    .SetParameter("DepositNo", drDetail.Item("DepositNo").ToString)
                    ' IsCheque fills the last positional argument.
                    .SetParameter("IsCheque", drDetail.Item("IsCheque").ToString)
                    ' The header is appended as text and runs later with the whole batch.
                    strSQL.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            'CallPost - AcCsmConfirm
            dtConfirmSales = objCmdAcCsmToConfirmSelectAsSummary.ExecuteDataTable(eRscMaster)

            ' The confirm query takes only the date and location, so it runs once, after the
            ' summary headers, and every document it returns is confirmed once.
            For Each drConfirmData In dtConfirmSales.Rows
                ' One confirm statement is built per confirm list row.
                objSmartCmd = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmConfirm @DocumentNo#s, @RefNo#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n")

                With objSmartCmd
                    ' Only DocumentNo is read from the confirm rows.
                    .SetParameter("DocumentNo", drConfirmData.Item("DocumentNo").ToString)
                    ' RefNo comes from the last summary header (drDetail keeps it after the
                    ' loop), not from the confirm row. The confirm call pairs the header number
                    ' with each listed document number.
                    .SetParameter("RefNo", drDetail.Item("DocumentNo").ToString)
                    ' CreateBy and EditBy are the fixed name i-Center, as in every confirm
                    ' statement here.
                    .SetParameter("CreateBy", "i-Center")
                    ' Now is local time and is read separately for each stamp.
                    .SetParameter("CreateDate", Now)
                    .SetParameter("EditBy", "i-Center")
                    .SetParameter("EditDate", Now)
                    ' Stamp is 0 here as well.
                    .SetParameter("Stamp", 0)
                    ' Collected apart from the insert script and sent only after the insert
                    ' succeeds.
                    strSQLAcCsmConfirm.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            'CallPost - AcCsd
            dtConfirmData = objCmdAcCsdAsSummary.ExecuteDataTable(eRscMaster)

            ' These are the line rows for the date and location, fetched once after all headers,
            ' so they follow every header in the script.
            For Each drConfirmData In dtConfirmData.Rows
                ' The line insert uses the same procedure and argument order as the other modes.
                objSmartCmd = New SmartCommand("Exec pfICenterSyncAcCSDiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @StockID#s, @Qty#n, @Cost#n, @Price#n, @Discount#n, @Notes#s, @Account#s, @Department#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Discount1#n, @Discount2#n, @CalTax#n, @Mechanic1#s, @Commission1#n, @Mechanic2#s, @Commission2#n, @UOM#s, @BaseUom#s, @Operator#s, @Conversion_Rate#n, @UomQty#n, @MatchType#s, @MatchDocument#s, @Item#n, @JobNo#s, @FOC#s, @StkPoint1#n, @StkPoint2#n, @StkPoint3#n, @StkPointMethod#s, @IsWeight#s, @MixID#s, @BatchNo#s, @ExpiryDate#d, @IsPwp#s, @IsFreeOne#s, @MinPriceLogin#s, @PriceCommissionRate#n, @TradeIn#s, @RefNo#s, @Brand#s, @ItemCardComm#n, @OriginalCost#n, @ISBN#s, @StkCurrency#s, @StkRate#n, @ForeignPrice#n, @GWeight#n, @ItemAmount#n, @ItemTotal#n, @NegativeQtyLogin#s, @RHeight#n, @RWidth#n, @RPrice#n, @RSquare#s, @StkPoint4#n, @StkPoints#n, @StkPointAmt#n, @IsWeightItem#s, @IsVoid#s, @Package#s, @PackageItemNo#n, @DiscountLogin#s, @recno#s, @FirstCost#n, @RowNo#n, @MinimumPrice#n, @PromoType#s, @SmCode#s, @IsMemDisc#s, @BonusRate#n, @fGSTAmt#n, @sIsGSTCom#s, @ChgPriceLogin#s, @MaxDiscPercD#n, @SuperDiscount#n, @SuperDiscountPerc#n, @fLocalGSTAmt#n, @MaxDiscD#n, @GSTAccD#s, @GSTRateD#n, @GSTDeptD#s, @PriceWGST#n, @PriceWOGST#n, @DiscWGST#n, @DiscWOGST#n, @ItemTotalWGST#n, @IsZeroPriceTradeIn#s, @IsSerialNoFrTradeIn#s, @sIsGSTItem#s")

                With objSmartCmd
                    ' As in manual summary mode, lines are fetched per date and location, and each
                    ' line's DocumentNo comes from its own row.
                    .SetParameter("DocumentNo", drConfirmData.Item("DocumentNo").ToString)
                    ' ItemNo is a required decimal.
                    .SetParameter("ItemNo", Convert.ToDecimal(drConfirmData.Item("ItemNo")))
                    .SetParameter("StockID", drConfirmData.Item("StockID").ToString)
                    ' Qty, Cost, Price and Discount are required decimals.
                    .SetParameter("Qty", Convert.ToDecimal(drConfirmData.Item("Qty")))
                    .SetParameter("Cost", Convert.ToDecimal(drConfirmData.Item("Cost")))
                    .SetParameter("Price", Convert.ToDecimal(drConfirmData.Item("Price")))
                    .SetParameter("Discount", Convert.ToDecimal(drConfirmData.Item("Discount")))
                    .SetParameter("Notes", drConfirmData.Item("Notes").ToString)
                    .SetParameter("Account", drConfirmData.Item("Account").ToString)
                    .SetParameter("Department", drConfirmData.Item("Department").ToString)
                    ' CreateBy and EditBy come from the line, not from the fixed confirm name.
                    .SetParameter("CreateBy", drConfirmData.Item("CreateBy").ToString)
                    ' Line dates must be non-null.
                    .SetParameter("CreateDate", Convert.ToDateTime(drConfirmData.Item("CreateDate")))
                    .SetParameter("EditBy", drConfirmData.Item("EditBy").ToString)
                    .SetParameter("EditDate", Convert.ToDateTime(drConfirmData.Item("EditDate")))
                    ' Discount1, Discount2 and CalTax are independent of one another.
                    .SetParameter("Discount1", Convert.ToDecimal(drConfirmData.Item("Discount1")))
                    .SetParameter("Discount2", Convert.ToDecimal(drConfirmData.Item("Discount2")))
                    .SetParameter("CalTax", Convert.ToDecimal(drConfirmData.Item("CalTax")))
                    .SetParameter("Mechanic1", drConfirmData.Item("Mechanic1").ToString)
                    .SetParameter("Commission1", Convert.ToDecimal(drConfirmData.Item("Commission1")))
                    .SetParameter("Mechanic2", drConfirmData.Item("Mechanic2").ToString)
                    .SetParameter("Commission2", Convert.ToDecimal(drConfirmData.Item("Commission2")))
                    ' Unit fields are text, and no conversion is done here.
                    .SetParameter("UOM", drConfirmData.Item("UOM").ToString)
                    .SetParameter("BaseUom", drConfirmData.Item("BaseUom").ToString)
                    .SetParameter("Operator", drConfirmData.Item("Operator").ToString)
                    ' Conversion_Rate and UomQty are sent as read.
                    .SetParameter("Conversion_Rate", Convert.ToDecimal(drConfirmData.Item("Conversion_Rate")))
                    .SetParameter("UomQty", Convert.ToDecimal(drConfirmData.Item("UomQty")))
                    .SetParameter("MatchType", drConfirmData.Item("MatchType").ToString)
                    .SetParameter("MatchDocument", drConfirmData.Item("MatchDocument").ToString)
                    ' Item is required separately from ItemNo.
                    .SetParameter("Item", Convert.ToDecimal(drConfirmData.Item("Item")))
                    .SetParameter("JobNo", drConfirmData.Item("JobNo").ToString)
                    .SetParameter("FOC", drConfirmData.Item("FOC").ToString)
                    ' Stock point values are required decimals.
                    .SetParameter("StkPoint1", Convert.ToDecimal(drConfirmData.Item("StkPoint1")))
                    .SetParameter("StkPoint2", Convert.ToDecimal(drConfirmData.Item("StkPoint2")))
                    .SetParameter("StkPoint3", Convert.ToDecimal(drConfirmData.Item("StkPoint3")))
                    .SetParameter("StkPointMethod", drConfirmData.Item("StkPointMethod").ToString)
                    .SetParameter("IsWeight", drConfirmData.Item("IsWeight").ToString)
                    .SetParameter("MixID", drConfirmData.Item("MixID").ToString)
                    .SetParameter("BatchNo", drConfirmData.Item("BatchNo").ToString)
                    ' ExpiryDate must be non-null.
                    .SetParameter("ExpiryDate", Convert.ToDateTime(drConfirmData.Item("ExpiryDate")))
                    .SetParameter("IsPwp", drConfirmData.Item("IsPwp").ToString)
                    .SetParameter("IsFreeOne", drConfirmData.Item("IsFreeOne").ToString)
                    .SetParameter("MinPriceLogin", drConfirmData.Item("MinPriceLogin").ToString)
                    .SetParameter("PriceCommissionRate", Convert.ToDecimal(drConfirmData.Item("PriceCommissionRate")))
                    .SetParameter("TradeIn", drConfirmData.Item("TradeIn").ToString)
                    ' The line's own RefNo is used, not the header number used by the confirm
                    ' statements.
                    .SetParameter("RefNo", drConfirmData.Item("RefNo").ToString)
                    .SetParameter("Brand", drConfirmData.Item("Brand").ToString)
                    .SetParameter("ItemCardComm", Convert.ToDecimal(drConfirmData.Item("ItemCardComm")))
                    .SetParameter("OriginalCost", Convert.ToDecimal(drConfirmData.Item("OriginalCost")))
                    .SetParameter("ISBN", drConfirmData.Item("ISBN").ToString)
                    .SetParameter("StkCurrency", drConfirmData.Item("StkCurrency").ToString)
                    ' StkRate and ForeignPrice are required decimals.
                    .SetParameter("StkRate", Convert.ToDecimal(drConfirmData.Item("StkRate")))
                    .SetParameter("ForeignPrice", Convert.ToDecimal(drConfirmData.Item("ForeignPrice")))
                    .SetParameter("GWeight", Convert.ToDecimal(drConfirmData.Item("GWeight")))
                    ' ItemAmount and ItemTotal are not recomputed here.
                    .SetParameter("ItemAmount", Convert.ToDecimal(drConfirmData.Item("ItemAmount")))
                    .SetParameter("ItemTotal", Convert.ToDecimal(drConfirmData.Item("ItemTotal")))
                    .SetParameter("NegativeQtyLogin", drConfirmData.Item("NegativeQtyLogin").ToString)
                    ' RHeight, RWidth and RPrice are required decimals.
                    .SetParameter("RHeight", Convert.ToDecimal(drConfirmData.Item("RHeight")))
                    .SetParameter("RWidth", Convert.ToDecimal(drConfirmData.Item("RWidth")))
                    .SetParameter("RPrice", Convert.ToDecimal(drConfirmData.Item("RPrice")))
                    .SetParameter("RSquare", drConfirmData.Item("RSquare").ToString)
                    .SetParameter("StkPoint4", Convert.ToDecimal(drConfirmData.Item("StkPoint4")))
                    .SetParameter("StkPoints", Convert.ToDecimal(drConfirmData.Item("StkPoints")))
                    .SetParameter("StkPointAmt", Convert.ToDecimal(drConfirmData.Item("StkPointAmt")))
                    .SetParameter("IsWeightItem", drConfirmData.Item("IsWeightItem").ToString)
                    .SetParameter("IsVoid", drConfirmData.Item("IsVoid").ToString)
                    .SetParameter("Package", drConfirmData.Item("Package").ToString)
                    ' PackageItemNo is a required decimal.
                    .SetParameter("PackageItemNo", Convert.ToDecimal(drConfirmData.Item("PackageItemNo")))
                    .SetParameter("DiscountLogin", drConfirmData.Item("DiscountLogin").ToString)
                    ' RecNo falls back to ItemNo when the column is empty or DBNull.
                    If drConfirmData.Item("RecNo").ToString = String.Empty Then
                        ' Example: an empty RecNo on item 7 sends "7" when ItemNo is an integer
                        ' column.
                        .SetParameter("RecNo", drConfirmData.Item("ItemNo").ToString)
                    Else
                        ' A non-empty RecNo is sent unchanged.
                        .SetParameter("RecNo", drConfirmData.Item("RecNo").ToString)
                    End If
                    ' FirstCost, RowNo and MinimumPrice are required.
                    .SetParameter("FirstCost", Convert.ToDecimal(drConfirmData.Item("FirstCost")))
                    .SetParameter("RowNo", Convert.ToDecimal(drConfirmData.Item("RowNo")))
                    .SetParameter("MinimumPrice", Convert.ToDecimal(drConfirmData.Item("MinimumPrice")))
                    .SetParameter("PromoType", drConfirmData.Item("PromoType").ToString)
                    .SetParameter("SmCode", drConfirmData.Item("SmCode").ToString)
                    .SetParameter("IsMemDisc", drConfirmData.Item("IsMemDisc").ToString)
                    ' BonusRate and fGSTAmt are required decimals.
                    .SetParameter("BonusRate", Convert.ToDecimal(drConfirmData.Item("BonusRate")))
                    .SetParameter("fGSTAmt", Convert.ToDecimal(drConfirmData.Item("fGSTAmt")))
                    .SetParameter("sIsGSTCom", drConfirmData.Item("sIsGSTCom").ToString)
                    .SetParameter("ChgPriceLogin", drConfirmData.Item("ChgPriceLogin").ToString)
                    ' The discount limits are passed as read, with no check.
                    .SetParameter("MaxDiscPercD", Convert.ToDecimal(drConfirmData.Item("MaxDiscPercD")))
                    .SetParameter("SuperDiscount", Convert.ToDecimal(drConfirmData.Item("SuperDiscount")))
                    .SetParameter("SuperDiscountPerc", Convert.ToDecimal(drConfirmData.Item("SuperDiscountPerc")))
                    .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drConfirmData.Item("fLocalGSTAmt")))
                    .SetParameter("MaxDiscD", Convert.ToDecimal(drConfirmData.Item("MaxDiscD")))
                    .SetParameter("GSTAccD", drConfirmData.Item("GSTAccD").ToString)
                    ' GSTRateD is decimal, while its account and department are text.
                    .SetParameter("GSTRateD", Convert.ToDecimal(drConfirmData.Item("GSTRateD")))
                    .SetParameter("GSTDeptD", drConfirmData.Item("GSTDeptD").ToString)
                    ' The with-GST and without-GST figures are independent required decimals.
                    .SetParameter("PriceWGST", Convert.ToDecimal(drConfirmData.Item("PriceWGST")))
                    .SetParameter("PriceWOGST", Convert.ToDecimal(drConfirmData.Item("PriceWOGST")))
                    .SetParameter("DiscWGST", Convert.ToDecimal(drConfirmData.Item("DiscWGST")))
                    .SetParameter("DiscWOGST", Convert.ToDecimal(drConfirmData.Item("DiscWOGST")))
                    .SetParameter("ItemTotalWGST", Convert.ToDecimal(drConfirmData.Item("ItemTotalWGST")))
                    .SetParameter("IsZeroPriceTradeIn", drConfirmData.Item("IsZeroPriceTradeIn").ToString)
                    .SetParameter("IsSerialNoFrTradeIn", drConfirmData.Item("IsSerialNoFrTradeIn").ToString)
                    ' sIsGSTItem fills the last positional argument.
                    .SetParameter("sIsGSTItem", drConfirmData.Item("sIsGSTItem").ToString)
                    ' Appended to the same builder as the headers, inside the same transaction.
                    strSQL.AppendLine(.GenerateScript(.SQL))
                End With
            Next

            'CallPost - AcCsmPayment
            dtPayment = objCmdAcCsmPaymentAsSummary.ExecuteDataTable(eRscMaster)

            ' Payments are fetched once per date and location and appended last, inside the same
            ' transaction as the headers and lines.
            For Each drPayment In dtPayment.Rows
                ' This is the same 11-placeholder payment procedure as in the other modes.
                objSmartCmd = New SmartCommand("Exec pfICenterSyncAcCSMPaymentiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @AcPaymentCode#s, @Amount#n, @CardNo#s, @ApprovalCode#s, @BankCharges#n, @BankName#s, @CardName#s, @PaymentType#s, @GLCode#s")

                With objSmartCmd
                    ' Each payment row supplies its own DocumentNo, since payments cover the whole
                    ' date and location.
                    .SetParameter("DocumentNo", drPayment.Item("DocumentNo").ToString)
                    ' ItemNo is text, so a DBNull becomes empty.
                    .SetParameter("ItemNo", drPayment.Item("ItemNo").ToString)
                    .SetParameter("AcPaymentCode", drPayment.Item("AcPaymentCode").ToString)
                    ' Amount is parsed from text under the current culture. A DBNull gives an
                    ' empty string and a FormatException.
                    .SetParameter("Amount", Convert.ToDecimal(drPayment.Item("Amount").ToString))
                    .SetParameter("CardNo", drPayment.Item("CardNo").ToString)
                    .SetParameter("ApprovalCode", drPayment.Item("ApprovalCode").ToString)
                    ' BankCharges is parsed from text under the current culture, and a DBNull
                    ' throws FormatException.
                    .SetParameter("BankCharges", Convert.ToDecimal(drPayment.Item("BankCharges").ToString))
                    ' The name, type and GL code fields are text.
                    .SetParameter("BankName", drPayment.Item("BankName").ToString)
                    .SetParameter("CardName", drPayment.Item("CardName").ToString)
                    .SetParameter("PaymentType", drPayment.Item("PaymentType").ToString)
                    .SetParameter("GLCode", drPayment.Item("GLCode").ToString)
                    ' Payments are the last statements before COMMIT.
                    strSQL.AppendLine(.GenerateScript(.SQL))
                End With
            Next
            ' This pairs with the BEGIN TRAN above, because both test the header count.
            If dtDetail.Rows.Count > 0 Then
                ' If no headers were found, lines and payments are still appended, but without SET
                ' options or a transaction around them.
                strSQL.AppendLine("COMMIT")
            End If

            ' A failed insert is logged, and the confirm script below is skipped for this row.
            Try
                ' Disposed on every exit, Continue For included.
                Using objSQLCmd As New SqlClient.SqlCommand With {.CommandType = CommandType.Text}
                    With objSQLCmd
                        ' The whole script of the row goes out as one text.
                        .CommandText = strSQL.ToString
                        ' The 60000 s timeout is roughly 16.7 hours.
                        .CommandTimeout = 60000
                        ' The errors this call returns are added to eRscMaster, and a failed batch
                        ' skips the steps below for it, as an exception does.
                        Dim eRscSQL As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(objSQLCmd)
                        ' An error list with entries counts as failure.
                        If eRscSQL.Count > 0 Then
                            eRscMaster.Add(eRscSQL.Text)
                            ' Continue For skips the confirm step and moves to the next row.
                            Continue For
                        End If
                    End With
                End Using
            Catch ex As Exception
                ' The prefix tells insert failures apart from confirm failures.
                eRscMaster.Add("Unable to insert record to SmartSQL." & vbCrLf & ex.ToString)
                ' From the Catch, Continue For also moves to the next row.
                Continue For
            End Try

            'Call posting - AcCsmConfirm
            Try
                ' The confirm script goes through SmartCommand after the SQL batch. In this mode
                ' no AcConfirmSalesM row is flagged, so this is the last step for each row.
                objSmartCmd = New SmartCommand(strSQLAcCsmConfirm.ToString)
                ' eRscMaster is handed over, so the errors it reports land in the same list.
                objSmartCmd.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                ' The failure is only logged, and the loop goes on with the next row.
                eRscMaster.Add("Unable to insert record to AcCsmConfirm." & vbCrLf & ex.ToString)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' For each document returned for this company and socket, this posts the header, lines and
    ''' payments as one SQL script and then sends its self-confirmation. No IsSync flag is written.
    ''' </summary>
    Private Sub DoAutoPostingInDetail(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        ' Used only for the outer list query.
        Dim objCmd As SmartCommand
        Dim drMaster As DataRow
        ' Rebuilt for each list row with that row's DocumentNo.
        Dim objCmdAcCsmToConfirmSelect As SmartCommand
        ' Holds the header rows returned for the current DocumentNo.
        Dim dtDetail As DataTable
        Dim drDetail As DataRow
        Dim strSQL As StringBuilder
        ' Holds one self-confirm statement per header row.
        Dim strSQLAcPostingConfirm As StringBuilder
        Dim objSmartCmd As SmartCommand
        Dim objCmdAcCsdAsDetail As SmartCommand
        ' Holds the line rows of the current header.
        Dim dtAcCsdAsDetail As DataTable
        Dim drAcCsdAsDetail As DataRow
        Dim objCmdAcCsmPaymentAsDetail As SmartCommand
        ' Holds the payment rows of the current header.
        Dim dtAcCsmPaymentAsDetail As DataTable
        Dim drAcCsmPaymentAsDetail As DataRow

        ' Auto detail mode lists single documents. Each row must supply the DocumentNo that drives
        ' the rest of the batch.
        objCmd = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmToConfirmSelect @AcCompanyID#s, @AcClientSocketSQLID#s")
        ' Company and socket are the only filters passed.
        objCmd.SetParameter("AcCompanyID", GetCompanyID)
        objCmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        ' An empty list means no loop runs and nothing is posted.
        dtServerData = objCmd.ExecuteDataTable(eRscMaster)

        ' Reset to zero for this run.
        pbarMaster.Position = 0
        ' One step per listed document.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        ' Each row names one document. A failed insert skips only that document.
        For Each drMaster In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            Application.DoEvents()

            'AcCsmAsDetail
            objCmdAcCsmToConfirmSelect = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmAsDetailAutoSelect @DocumentNo#s")
            ' dtDetail is fetched by this one DocumentNo. Every row it returns is treated as a
            ' header, with its own lines, payments and confirmation.
            objCmdAcCsmToConfirmSelect.SetParameter("DocumentNo", drMaster.Item("DocumentNo").ToString)

            strSQL = New StringBuilder
            ' Recreated per document along with strSQL.
            strSQLAcPostingConfirm = New StringBuilder
            ' Executed before scripting, because its row count decides the wrapper.
            dtDetail = objCmdAcCsmToConfirmSelect.ExecuteDataTable(eRscMaster)
            ' BEGIN TRAN and the COMMIT below both test the same row count, so they always pair.
            If dtDetail.Rows.Count > 0 Then
                ' NOCOUNT keeps the row counts of the Exec lines out of the results.
                strSQL.AppendLine("SET NOCOUNT ON")
                ' With XACT_ABORT ON, one failing statement rolls back the header, lines and
                ' payments of this document together.
                strSQL.AppendLine("SET XACT_ABORT ON")
                ' One transaction is opened per listed document.
                strSQL.AppendLine("BEGIN TRAN")
            End If
            ' If the query returns several rows, each is scripted with its own lines, payments and
            ' confirm statement inside the same transaction.
            For Each drDetail In dtDetail.Rows
                'Build SQL Statement
                objSmartCmd = New SmartCommand("Exec pfICenterSyncAcCSMiCenterUploadInsert @DocumentNo#s, @CardID#s, @DocumentDate#d, @SalesPerson#s, @Area#s, @ShipVia#s, @ShipAttention#s, @ShipAddress1#s, @ShipAddress2#s, @ShipAddress3#s, @ShipAddress4#s, @ShipTel1#s, @ShipTel2#s, @Amount#n, @Discount#n, @Tax#n, @Remark#s, @JobNo#s, @ControlAccount#s, @ControlDepartment#s, @DiscountAccount#s, @DiscountDepartment#s, @TaxAccount#s, @TaxDepartment#s, @TrxDate#d, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Counter#s, @Mirror_Front#s, @Mirror_Side1#s, @Mirror_Side2#s, @Mirror_Side3#s, @Mirror_Back#s, @Mirror_7Half#s, @Mirror_Other#s, @Install_Front_By#s, @Install_Side1_By#s, @Install_Side2_By#s, @Install_Side3_By#s, @Install_Back_By#s, @Install_7Half_By#s, @Install_Other_By#s, @Mechanic#s, @NewMileage#n, @LastMileage#n, @SalesOrder#s, @Package#s, @Card#n, @CardAccount#s, @BankCharges#n, @BankChargesAcc#s, @Cash#n, @Other#n, @OtherAccount#s, @DepositDate#d, @ReceiptNo#s, @Deposit#n, @CashDepartment#s, @CashRemark#s, @CardDepartment#s, @CardRemark#s, @OtherDepartment#s, @OtherRemark#s, @BankChargesDept#s, @BankChargesRemark#s, @ServiceID#s, @ServiceDesc#s, @TableNo#s, @POSCash#n, @Terminal#s, @Cashier#s, @TotalQty#n, @IsHold#s, @Tax1#n, @Tax1Account#s, @Tax1Department#s, @BankChargesType#s, @ReceiptType#s, @AllowPoint#s, @Point1#n, @Point2#n, @Point3#n, @PointMethod#s, @CollectionDate#d, @Points#n, @PointAmount#n, @Currency#s, @ExchangeRate#n, @IsPOS#s, @ExcludeDiscount#s, @Void#s, @CreditTermLogin#s, @ControlComm#n, @CardComm#n, @OtherComm#n, @Change#n, @OtherBalAcc#s, @OtherBalDept#s, @VatDate#d, @VatTrxDate#d, @IsEnableVat#s, @IsVatInclude#s, @VatType#s, @VatRate#n, @ApprovalCode#s, @CardType#s, @SupervisorLogin#s, @DocumentTime#t, @CardNo#s, @OtherBalance#n, @Point4#n, @VoidLogin#s, @DiscountLogin#s, @HandPhone#s, @VoucherAccount#s, @VoucherDepartment#s, @Voucher#n, @VoucherRemark#s, @CouponAccount#s, @CouponDepartment#s, @Coupon#n, @CouponRemark#s, @IsMemDay#s, @IsMemBonus#s, @sAllowGST#s, @fGSTAmt#n, @fGSTRate#n, @GSTAcc#s, @GSTDept#s, @DeleteLogin#s, @fLocalGSTAmt#n, @IsOnlineVOC#s, @IsRoundCents#s, @RoundAmt#n, @RoundDept#s, @RoundAcc#s, @RefundReceiptNo#s, @IsGstReg#s, @IsGstPrice#s, @CentsAdj#n, @LocalCentsAdj#n, @fGstAdj#n, @fLocalGstAdj#n, @IsIntegrate#s, @DepositNo#s, @IsCheque#s")

                ' Exec binds these arguments by position, so the placeholder order must follow the
                ' procedure's parameter order.
                With objSmartCmd
                    ' This number is reused for the line query, the lines, the payment query and
                    ' the confirm statement.
                    .SetParameter("DocumentNo", drDetail.Item("DocumentNo").ToString)
                    ' CardID is text. Numbers would be sent in their culture-dependent ToString
                    ' form.
                    .SetParameter("CardID", drDetail.Item("CardID").ToString)
                    ' DocumentDate must be non-null, like every date here.
                    .SetParameter("DocumentDate", Convert.ToDateTime(drDetail.Item("DocumentDate")))
                    .SetParameter("SalesPerson", drDetail.Item("SalesPerson").ToString)
                    .SetParameter("Area", drDetail.Item("Area").ToString)
                    .SetParameter("ShipVia", drDetail.Item("ShipVia").ToString)
                    .SetParameter("ShipAttention", drDetail.Item("ShipAttention").ToString)
                    .SetParameter("ShipAddress1", drDetail.Item("ShipAddress1").ToString)
                    .SetParameter("ShipAddress2", drDetail.Item("ShipAddress2").ToString)
                    .SetParameter("ShipAddress3", drDetail.Item("ShipAddress3").ToString)
                    .SetParameter("ShipAddress4", drDetail.Item("ShipAddress4").ToString)
                    .SetParameter("ShipTel1", drDetail.Item("ShipTel1").ToString)
                    .SetParameter("ShipTel2", drDetail.Item("ShipTel2").ToString)
                    ' Amount, Discount and Tax are required decimals.
                    .SetParameter("Amount", Convert.ToDecimal(drDetail.Item("Amount")))
                    .SetParameter("Discount", Convert.ToDecimal(drDetail.Item("Discount")))
                    .SetParameter("Tax", Convert.ToDecimal(drDetail.Item("Tax")))
                    .SetParameter("Remark", drDetail.Item("Remark").ToString)
                    .SetParameter("JobNo", drDetail.Item("JobNo").ToString)
                    ' The account and department pairs are text.
                    .SetParameter("ControlAccount", drDetail.Item("ControlAccount").ToString)
                    .SetParameter("ControlDepartment", drDetail.Item("ControlDepartment").ToString)
                    .SetParameter("DiscountAccount", drDetail.Item("DiscountAccount").ToString)
                    .SetParameter("DiscountDepartment", drDetail.Item("DiscountDepartment").ToString)
                    .SetParameter("TaxAccount", drDetail.Item("TaxAccount").ToString)
                    .SetParameter("TaxDepartment", drDetail.Item("TaxDepartment").ToString)
                    ' TrxDate has no check against DocumentDate.
                    .SetParameter("TrxDate", Convert.ToDateTime(drDetail.Item("TrxDate")))
                    .SetParameter("CreateBy", drDetail.Item("CreateBy").ToString)
                    ' Create and edit dates come from the row.
                    .SetParameter("CreateDate", Convert.ToDateTime(drDetail.Item("CreateDate")))
                    .SetParameter("EditBy", drDetail.Item("EditBy").ToString)
                    .SetParameter("EditDate", Convert.ToDateTime(drDetail.Item("EditDate")))
                    ' Counter and the Mirror_ and Install_ values are text.
                    .SetParameter("Counter", drDetail.Item("Counter").ToString)
                    .SetParameter("Mirror_Front", drDetail.Item("Mirror_Front").ToString)
                    .SetParameter("Mirror_Side1", drDetail.Item("Mirror_Side1").ToString)
                    .SetParameter("Mirror_Side2", drDetail.Item("Mirror_Side2").ToString)
                    .SetParameter("Mirror_Side3", drDetail.Item("Mirror_Side3").ToString)
                    .SetParameter("Mirror_Back", drDetail.Item("Mirror_Back").ToString)
                    .SetParameter("Mirror_7Half", drDetail.Item("Mirror_7Half").ToString)
                    .SetParameter("Mirror_Other", drDetail.Item("Mirror_Other").ToString)
                    .SetParameter("Install_Front_By", drDetail.Item("Install_Front_By").ToString)
                    .SetParameter("Install_Side1_By", drDetail.Item("Install_Side1_By").ToString)
                    .SetParameter("Install_Side2_By", drDetail.Item("Install_Side2_By").ToString)
                    .SetParameter("Install_Side3_By", drDetail.Item("Install_Side3_By").ToString)
                    .SetParameter("Install_Back_By", drDetail.Item("Install_Back_By").ToString)
                    .SetParameter("Install_7Half_By", drDetail.Item("Install_7Half_By").ToString)
                    .SetParameter("Install_Other_By", drDetail.Item("Install_Other_By").ToString)
                    .SetParameter("Mechanic", drDetail.Item("Mechanic").ToString)
                    ' Convert.ToInt32 rounds half to even and throws on DBNull or on values
                    ' outside the Int32 range.
                    .SetParameter("NewMileage", Convert.ToInt32(drDetail.Item("NewMileage")))
                    ' LastMileage follows the same conversion as NewMileage.
                    .SetParameter("LastMileage", Convert.ToInt32(drDetail.Item("LastMileage")))
                    .SetParameter("SalesOrder", drDetail.Item("SalesOrder").ToString)
                    .SetParameter("Package", drDetail.Item("Package").ToString)
                    ' Card, BankCharges, Cash and Other are required decimals.
                    .SetParameter("Card", Convert.ToDecimal(drDetail.Item("Card")))
                    .SetParameter("CardAccount", drDetail.Item("CardAccount").ToString)
                    .SetParameter("BankCharges", Convert.ToDecimal(drDetail.Item("BankCharges")))
                    .SetParameter("BankChargesAcc", drDetail.Item("BankChargesAcc").ToString)
                    .SetParameter("Cash", Convert.ToDecimal(drDetail.Item("Cash")))
                    .SetParameter("Other", Convert.ToDecimal(drDetail.Item("Other")))
                    .SetParameter("OtherAccount", drDetail.Item("OtherAccount").ToString)
                    ' DepositDate must be non-null.
                    .SetParameter("DepositDate", Convert.ToDateTime(drDetail.Item("DepositDate")))
                    .SetParameter("ReceiptNo", drDetail.Item("ReceiptNo").ToString)
                    .SetParameter("Deposit", Convert.ToDecimal(drDetail.Item("Deposit")))
                    .SetParameter("CashDepartment", drDetail.Item("CashDepartment").ToString)
                    .SetParameter("CashRemark", drDetail.Item("CashRemark").ToString)
                    .SetParameter("CardDepartment", drDetail.Item("CardDepartment").ToString)
                    .SetParameter("CardRemark", drDetail.Item("CardRemark").ToString)
                    .SetParameter("OtherDepartment", drDetail.Item("OtherDepartment").ToString)
                    .SetParameter("OtherRemark", drDetail.Item("OtherRemark").ToString)
                    .SetParameter("BankChargesDept", drDetail.Item("BankChargesDept").ToString)
                    .SetParameter("BankChargesRemark", drDetail.Item("BankChargesRemark").ToString)
                    .SetParameter("ServiceID", drDetail.Item("ServiceID").ToString)
                    .SetParameter("ServiceDesc", drDetail.Item("ServiceDesc").ToString)
                    .SetParameter("TableNo", drDetail.Item("TableNo").ToString)
                    ' POSCash is a required decimal.
                    .SetParameter("POSCash", Convert.ToDecimal(drDetail.Item("POSCash")))
                    .SetParameter("Terminal", drDetail.Item("Terminal").ToString)
                    .SetParameter("Cashier", drDetail.Item("Cashier").ToString)
                    ' TotalQty stays decimal.
                    .SetParameter("TotalQty", Convert.ToDecimal(drDetail.Item("TotalQty")))
                    .SetParameter("IsHold", drDetail.Item("IsHold").ToString)
                    .SetParameter("Tax1", Convert.ToDecimal(drDetail.Item("Tax1")))
                    .SetParameter("Tax1Account", drDetail.Item("Tax1Account").ToString)
                    .SetParameter("Tax1Department", drDetail.Item("Tax1Department").ToString)
                    .SetParameter("BankChargesType", drDetail.Item("BankChargesType").ToString)
                    .SetParameter("ReceiptType", drDetail.Item("ReceiptType").ToString)
                    .SetParameter("AllowPoint", drDetail.Item("AllowPoint").ToString)
                    ' Point1 to Point3 are required decimals.
                    .SetParameter("Point1", Convert.ToDecimal(drDetail.Item("Point1")))
                    .SetParameter("Point2", Convert.ToDecimal(drDetail.Item("Point2")))
                    .SetParameter("Point3", Convert.ToDecimal(drDetail.Item("Point3")))
                    .SetParameter("PointMethod", drDetail.Item("PointMethod").ToString)
                    ' CollectionDate must be non-null.
                    .SetParameter("CollectionDate", Convert.ToDateTime(drDetail.Item("CollectionDate")))
                    .SetParameter("Points", Convert.ToDecimal(drDetail.Item("Points")))
                    .SetParameter("PointAmount", Convert.ToDecimal(drDetail.Item("PointAmount")))
                    .SetParameter("Currency", drDetail.Item("Currency").ToString)
                    ' ExchangeRate keeps its full precision.
                    .SetParameter("ExchangeRate", Convert.ToDecimal(drDetail.Item("ExchangeRate")))
                    .SetParameter("IsPOS", drDetail.Item("IsPOS").ToString)
                    .SetParameter("ExcludeDiscount", drDetail.Item("ExcludeDiscount").ToString)
                    .SetParameter("Void", drDetail.Item("Void").ToString)
                    .SetParameter("CreditTermLogin", drDetail.Item("CreditTermLogin").ToString)
                    ' The commission values are sent as text despite their #n placeholders.
                    .SetParameter("ControlComm", drDetail.Item("ControlComm").ToString)
                    .SetParameter("CardComm", drDetail.Item("CardComm").ToString)
                    .SetParameter("OtherComm", drDetail.Item("OtherComm").ToString)
                    .SetParameter("Change", Convert.ToDecimal(drDetail.Item("Change")))
                    .SetParameter("OtherBalAcc", drDetail.Item("OtherBalAcc").ToString)
                    .SetParameter("OtherBalDept", drDetail.Item("OtherBalDept").ToString)
                    ' Both VAT dates are required.
                    .SetParameter("VatDate", Convert.ToDateTime(drDetail.Item("VatDate")))
                    .SetParameter("VatTrxDate", Convert.ToDateTime(drDetail.Item("VatTrxDate")))
                    .SetParameter("IsEnableVat", drDetail.Item("IsEnableVat").ToString)
                    .SetParameter("IsVatInclude", drDetail.Item("IsVatInclude").ToString)
                    .SetParameter("VatType", drDetail.Item("VatType").ToString)
                    ' VatRate is text here.
                    .SetParameter("VatRate", drDetail.Item("VatRate").ToString)
                    .SetParameter("ApprovalCode", drDetail.Item("ApprovalCode").ToString)
                    .SetParameter("CardType", drDetail.Item("CardType").ToString)
                    .SetParameter("SupervisorLogin", drDetail.Item("SupervisorLogin").ToString)
                    ' DocumentTime must be a date-time or text that parses as one, and a TimeSpan
                    ' throws.
                    .SetParameter("DocumentTime", Convert.ToDateTime(drDetail.Item("DocumentTime")))
                    .SetParameter("CardNo", drDetail.Item("CardNo").ToString)
                    .SetParameter("OtherBalance", Convert.ToDecimal(drDetail.Item("OtherBalance")))
                    .SetParameter("Point4", Convert.ToDecimal(drDetail.Item("Point4")))
                    .SetParameter("VoidLogin", drDetail.Item("VoidLogin").ToString)
                    .SetParameter("DiscountLogin", drDetail.Item("DiscountLogin").ToString)
                    .SetParameter("HandPhone", drDetail.Item("HandPhone").ToString)
                    .SetParameter("VoucherAccount", drDetail.Item("VoucherAccount").ToString)
                    .SetParameter("VoucherDepartment", drDetail.Item("VoucherDepartment").ToString)
                    ' Voucher and Coupon are required decimals.
                    .SetParameter("Voucher", Convert.ToDecimal(drDetail.Item("Voucher")))
                    .SetParameter("VoucherRemark", drDetail.Item("VoucherRemark").ToString)
                    .SetParameter("CouponAccount", drDetail.Item("CouponAccount").ToString)
                    .SetParameter("CouponDepartment", drDetail.Item("CouponDepartment").ToString)
                    .SetParameter("Coupon", Convert.ToDecimal(drDetail.Item("Coupon")))
                    .SetParameter("CouponRemark", drDetail.Item("CouponRemark").ToString)
                    .SetParameter("IsMemDay", drDetail.Item("IsMemDay").ToString)
                    .SetParameter("IsMemBonus", drDetail.Item("IsMemBonus").ToString)
                    .SetParameter("sAllowGST", drDetail.Item("sAllowGST").ToString)
                    ' The GST amounts and rate are required decimals.
                    .SetParameter("fGSTAmt", Convert.ToDecimal(drDetail.Item("fGSTAmt")))
                    .SetParameter("fGSTRate", Convert.ToDecimal(drDetail.Item("fGSTRate")))
                    .SetParameter("GSTAcc", drDetail.Item("GSTAcc").ToString)
                    .SetParameter("GSTDept", drDetail.Item("GSTDept").ToString)
                    .SetParameter("DeleteLogin", drDetail.Item("DeleteLogin").ToString)
                    .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drDetail.Item("fLocalGSTAmt")))
                    .SetParameter("IsOnlineVOC", drDetail.Item("IsOnlineVOC").ToString)
                    .SetParameter("IsRoundCents", drDetail.Item("IsRoundCents").ToString)
                    ' RoundAmt is a required decimal.
                    .SetParameter("RoundAmt", Convert.ToDecimal(drDetail.Item("RoundAmt")))
                    .SetParameter("RoundDept", drDetail.Item("RoundDept").ToString)
                    .SetParameter("RoundAcc", drDetail.Item("RoundAcc").ToString)
                    .SetParameter("RefundReceiptNo", drDetail.Item("RefundReceiptNo").ToString)
                    .SetParameter("IsGstReg", drDetail.Item("IsGstReg").ToString)
                    .SetParameter("IsGstPrice", drDetail.Item("IsGstPrice").ToString)
                    ' The adjustment values are required decimals.
                    .SetParameter("CentsAdj", Convert.ToDecimal(drDetail.Item("CentsAdj")))
                    .SetParameter("LocalCentsAdj", Convert.ToDecimal(drDetail.Item("LocalCentsAdj")))
                    .SetParameter("fGstAdj", Convert.ToDecimal(drDetail.Item("fGstAdj")))
                    .SetParameter("fLocalGstAdj", Convert.ToDecimal(drDetail.Item("fLocalGstAdj")))
                    .SetParameter("IsIntegrate", drDetail.Item("IsIntegrate").ToString)
                    .SetParameter("DepositNo", drDetail.Item("DepositNo").ToString)
                    ' IsCheque fills the final positional argument.
                    .SetParameter("IsCheque", drDetail.Item("IsCheque").ToString)
                    ' The header is only appended here. It runs with its lines and payments in the
                    ' batch below.
                    strSQL.AppendLine(.GenerateScript(.SQL))
                End With

                'AcCsmAsDetail ==> AcCsd
                objCmdAcCsdAsDetail = New SmartCommand("Exec pfSyncSQLPostSalesAcCsdAsDetailSelect @DocumentNo#s")
                ' Lines are fetched by the header's DocumentNo and follow it directly in the
                ' script.
                objCmdAcCsdAsDetail.SetParameter("DocumentNo", drDetail.Item("DocumentNo").ToString)

                ' One line query runs per header row.
                dtAcCsdAsDetail = objCmdAcCsdAsDetail.ExecuteDataTable(eRscMaster)

                ' Lines follow their header in the order the query returns them.
                For Each drAcCsdAsDetail In dtAcCsdAsDetail.Rows
                    ' This uses the same line procedure and argument order as the other modes.
                    objSmartCmd = New SmartCommand("Exec pfICenterSyncAcCSDiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @StockID#s, @Qty#n, @Cost#n, @Price#n, @Discount#n, @Notes#s, @Account#s, @Department#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Discount1#n, @Discount2#n, @CalTax#n, @Mechanic1#s, @Commission1#n, @Mechanic2#s, @Commission2#n, @UOM#s, @BaseUom#s, @Operator#s, @Conversion_Rate#n, @UomQty#n, @MatchType#s, @MatchDocument#s, @Item#n, @JobNo#s, @FOC#s, @StkPoint1#n, @StkPoint2#n, @StkPoint3#n, @StkPointMethod#s, @IsWeight#s, @MixID#s, @BatchNo#s, @ExpiryDate#d, @IsPwp#s, @IsFreeOne#s, @MinPriceLogin#s, @PriceCommissionRate#n, @TradeIn#s, @RefNo#s, @Brand#s, @ItemCardComm#n, @OriginalCost#n, @ISBN#s, @StkCurrency#s, @StkRate#n, @ForeignPrice#n, @GWeight#n, @ItemAmount#n, @ItemTotal#n, @NegativeQtyLogin#s, @RHeight#n, @RWidth#n, @RPrice#n, @RSquare#s, @StkPoint4#n, @StkPoints#n, @StkPointAmt#n, @IsWeightItem#s, @IsVoid#s, @Package#s, @PackageItemNo#n, @DiscountLogin#s, @recno#s, @FirstCost#n, @RowNo#n, @MinimumPrice#n, @PromoType#s, @SmCode#s, @IsMemDisc#s, @BonusRate#n, @fGSTAmt#n, @sIsGSTCom#s, @ChgPriceLogin#s, @MaxDiscPercD#n, @SuperDiscount#n, @SuperDiscountPerc#n, @fLocalGSTAmt#n, @MaxDiscD#n, @GSTAccD#s, @GSTRateD#n, @GSTDeptD#s, @PriceWGST#n, @PriceWOGST#n, @DiscWGST#n, @DiscWOGST#n, @ItemTotalWGST#n, @IsZeroPriceTradeIn#s, @IsSerialNoFrTradeIn#s, @sIsGSTItem#s")

                    With objSmartCmd
                        ' The line is filed under the header's DocumentNo, not under any number on
                        ' the line row, so it always matches the header scripted just before it.
                        .SetParameter("DocumentNo", drDetail.Item("DocumentNo").ToString)
                        ' ItemNo is a required decimal.
                        .SetParameter("ItemNo", Convert.ToDecimal(drAcCsdAsDetail.Item("ItemNo")))
                        .SetParameter("StockID", drAcCsdAsDetail.Item("StockID").ToString)
                        ' Qty, Cost, Price and Discount are required decimals.
                        .SetParameter("Qty", Convert.ToDecimal(drAcCsdAsDetail.Item("Qty")))
                        .SetParameter("Cost", Convert.ToDecimal(drAcCsdAsDetail.Item("Cost")))
                        .SetParameter("Price", Convert.ToDecimal(drAcCsdAsDetail.Item("Price")))
                        .SetParameter("Discount", Convert.ToDecimal(drAcCsdAsDetail.Item("Discount")))
                        .SetParameter("Notes", drAcCsdAsDetail.Item("Notes").ToString)
                        .SetParameter("Account", drAcCsdAsDetail.Item("Account").ToString)
                        .SetParameter("Department", drAcCsdAsDetail.Item("Department").ToString)
                        ' CreateBy and EditBy are the line's own values.
                        .SetParameter("CreateBy", drAcCsdAsDetail.Item("CreateBy").ToString)
                        ' Line dates must be non-null.
                        .SetParameter("CreateDate", Convert.ToDateTime(drAcCsdAsDetail.Item("CreateDate")))
                        .SetParameter("EditBy", drAcCsdAsDetail.Item("EditBy").ToString)
                        .SetParameter("EditDate", Convert.ToDateTime(drAcCsdAsDetail.Item("EditDate")))
                        ' Discount1, Discount2 and CalTax are independent required decimals.
                        .SetParameter("Discount1", Convert.ToDecimal(drAcCsdAsDetail.Item("Discount1")))
                        .SetParameter("Discount2", Convert.ToDecimal(drAcCsdAsDetail.Item("Discount2")))
                        .SetParameter("CalTax", Convert.ToDecimal(drAcCsdAsDetail.Item("CalTax")))
                        .SetParameter("Mechanic1", drAcCsdAsDetail.Item("Mechanic1").ToString)
                        .SetParameter("Commission1", Convert.ToDecimal(drAcCsdAsDetail.Item("Commission1")))
                        .SetParameter("Mechanic2", drAcCsdAsDetail.Item("Mechanic2").ToString)
                        .SetParameter("Commission2", Convert.ToDecimal(drAcCsdAsDetail.Item("Commission2")))
                        ' Unit fields are text.
                        .SetParameter("UOM", drAcCsdAsDetail.Item("UOM").ToString)
                        .SetParameter("BaseUom", drAcCsdAsDetail.Item("BaseUom").ToString)
                        .SetParameter("Operator", drAcCsdAsDetail.Item("Operator").ToString)
                        ' Conversion_Rate and UomQty are sent as read.
                        .SetParameter("Conversion_Rate", Convert.ToDecimal(drAcCsdAsDetail.Item("Conversion_Rate")))
                        .SetParameter("UomQty", Convert.ToDecimal(drAcCsdAsDetail.Item("UomQty")))
                        .SetParameter("MatchType", drAcCsdAsDetail.Item("MatchType").ToString)
                        .SetParameter("MatchDocument", drAcCsdAsDetail.Item("MatchDocument").ToString)
                        ' Item is required separately from ItemNo.
                        .SetParameter("Item", Convert.ToDecimal(drAcCsdAsDetail.Item("Item")))
                        .SetParameter("JobNo", drAcCsdAsDetail.Item("JobNo").ToString)
                        .SetParameter("FOC", drAcCsdAsDetail.Item("FOC").ToString)
                        ' Stock point values are required decimals.
                        .SetParameter("StkPoint1", Convert.ToDecimal(drAcCsdAsDetail.Item("StkPoint1")))
                        .SetParameter("StkPoint2", Convert.ToDecimal(drAcCsdAsDetail.Item("StkPoint2")))
                        .SetParameter("StkPoint3", Convert.ToDecimal(drAcCsdAsDetail.Item("StkPoint3")))
                        .SetParameter("StkPointMethod", drAcCsdAsDetail.Item("StkPointMethod").ToString)
                        .SetParameter("IsWeight", drAcCsdAsDetail.Item("IsWeight").ToString)
                        .SetParameter("MixID", drAcCsdAsDetail.Item("MixID").ToString)
                        .SetParameter("BatchNo", drAcCsdAsDetail.Item("BatchNo").ToString)
                        ' ExpiryDate must be non-null.
                        .SetParameter("ExpiryDate", Convert.ToDateTime(drAcCsdAsDetail.Item("ExpiryDate")))
                        .SetParameter("IsPwp", drAcCsdAsDetail.Item("IsPwp").ToString)
                        .SetParameter("IsFreeOne", drAcCsdAsDetail.Item("IsFreeOne").ToString)
                        .SetParameter("MinPriceLogin", drAcCsdAsDetail.Item("MinPriceLogin").ToString)
                        .SetParameter("PriceCommissionRate", Convert.ToDecimal(drAcCsdAsDetail.Item("PriceCommissionRate")))
                        .SetParameter("TradeIn", drAcCsdAsDetail.Item("TradeIn").ToString)
                        ' The line's own RefNo column is used here.
                        .SetParameter("RefNo", drAcCsdAsDetail.Item("RefNo").ToString)
                        .SetParameter("Brand", drAcCsdAsDetail.Item("Brand").ToString)
                        .SetParameter("ItemCardComm", Convert.ToDecimal(drAcCsdAsDetail.Item("ItemCardComm")))
                        .SetParameter("OriginalCost", Convert.ToDecimal(drAcCsdAsDetail.Item("OriginalCost")))
                        .SetParameter("ISBN", drAcCsdAsDetail.Item("ISBN").ToString)
                        .SetParameter("StkCurrency", drAcCsdAsDetail.Item("StkCurrency").ToString)
                        ' StkRate and ForeignPrice are required decimals.
                        .SetParameter("StkRate", Convert.ToDecimal(drAcCsdAsDetail.Item("StkRate")))
                        .SetParameter("ForeignPrice", Convert.ToDecimal(drAcCsdAsDetail.Item("ForeignPrice")))
                        .SetParameter("GWeight", Convert.ToDecimal(drAcCsdAsDetail.Item("GWeight")))
                        ' ItemAmount and ItemTotal are not recomputed here.
                        .SetParameter("ItemAmount", Convert.ToDecimal(drAcCsdAsDetail.Item("ItemAmount")))
                        .SetParameter("ItemTotal", Convert.ToDecimal(drAcCsdAsDetail.Item("ItemTotal")))
                        .SetParameter("NegativeQtyLogin", drAcCsdAsDetail.Item("NegativeQtyLogin").ToString)
                        ' RHeight, RWidth and RPrice are required decimals.
                        .SetParameter("RHeight", Convert.ToDecimal(drAcCsdAsDetail.Item("RHeight")))
                        .SetParameter("RWidth", Convert.ToDecimal(drAcCsdAsDetail.Item("RWidth")))
                        .SetParameter("RPrice", Convert.ToDecimal(drAcCsdAsDetail.Item("RPrice")))
                        .SetParameter("RSquare", drAcCsdAsDetail.Item("RSquare").ToString)
                        .SetParameter("StkPoint4", Convert.ToDecimal(drAcCsdAsDetail.Item("StkPoint4")))
                        .SetParameter("StkPoints", Convert.ToDecimal(drAcCsdAsDetail.Item("StkPoints")))
                        .SetParameter("StkPointAmt", Convert.ToDecimal(drAcCsdAsDetail.Item("StkPointAmt")))
                        .SetParameter("IsWeightItem", drAcCsdAsDetail.Item("IsWeightItem").ToString)
                        .SetParameter("IsVoid", drAcCsdAsDetail.Item("IsVoid").ToString)
                        .SetParameter("Package", drAcCsdAsDetail.Item("Package").ToString)
                        ' PackageItemNo is a required decimal.
                        .SetParameter("PackageItemNo", Convert.ToDecimal(drAcCsdAsDetail.Item("PackageItemNo")))
                        .SetParameter("DiscountLogin", drAcCsdAsDetail.Item("DiscountLogin").ToString)
                        ' Same fallback: an empty RecNo sends the line's ItemNo instead.
                        If drAcCsdAsDetail.Item("RecNo").ToString = String.Empty Then
                            ' Example: a blank RecNo on ItemNo 12 sends "12" when ItemNo is an
                            ' integer column.
                            .SetParameter("RecNo", drAcCsdAsDetail.Item("ItemNo").ToString)
                        Else
                            ' A non-empty RecNo is sent as stored.
                            .SetParameter("RecNo", drAcCsdAsDetail.Item("RecNo").ToString)
                        End If
                        ' FirstCost, RowNo and MinimumPrice are required decimals.
                        .SetParameter("FirstCost", Convert.ToDecimal(drAcCsdAsDetail.Item("FirstCost")))
                        .SetParameter("RowNo", Convert.ToDecimal(drAcCsdAsDetail.Item("RowNo")))
                        .SetParameter("MinimumPrice", Convert.ToDecimal(drAcCsdAsDetail.Item("MinimumPrice")))
                        .SetParameter("PromoType", drAcCsdAsDetail.Item("PromoType").ToString)
                        .SetParameter("SmCode", drAcCsdAsDetail.Item("SmCode").ToString)
                        .SetParameter("IsMemDisc", drAcCsdAsDetail.Item("IsMemDisc").ToString)
                        ' BonusRate and fGSTAmt are required decimals.
                        .SetParameter("BonusRate", Convert.ToDecimal(drAcCsdAsDetail.Item("BonusRate")))
                        .SetParameter("fGSTAmt", Convert.ToDecimal(drAcCsdAsDetail.Item("fGSTAmt")))
                        .SetParameter("sIsGSTCom", drAcCsdAsDetail.Item("sIsGSTCom").ToString)
                        .SetParameter("ChgPriceLogin", drAcCsdAsDetail.Item("ChgPriceLogin").ToString)
                        ' The discount limits are passed as read, with no check.
                        .SetParameter("MaxDiscPercD", Convert.ToDecimal(drAcCsdAsDetail.Item("MaxDiscPercD")))
                        .SetParameter("SuperDiscount", Convert.ToDecimal(drAcCsdAsDetail.Item("SuperDiscount")))
                        .SetParameter("SuperDiscountPerc", Convert.ToDecimal(drAcCsdAsDetail.Item("SuperDiscountPerc")))
                        .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drAcCsdAsDetail.Item("fLocalGSTAmt")))
                        .SetParameter("MaxDiscD", Convert.ToDecimal(drAcCsdAsDetail.Item("MaxDiscD")))
                        .SetParameter("GSTAccD", drAcCsdAsDetail.Item("GSTAccD").ToString)
                        ' GSTRateD is decimal, while its account and department are text.
                        .SetParameter("GSTRateD", Convert.ToDecimal(drAcCsdAsDetail.Item("GSTRateD")))
                        .SetParameter("GSTDeptD", drAcCsdAsDetail.Item("GSTDeptD").ToString)
                        ' The with-GST and without-GST figures are independent required decimals.
                        .SetParameter("PriceWGST", Convert.ToDecimal(drAcCsdAsDetail.Item("PriceWGST")))
                        .SetParameter("PriceWOGST", Convert.ToDecimal(drAcCsdAsDetail.Item("PriceWOGST")))
                        .SetParameter("DiscWGST", Convert.ToDecimal(drAcCsdAsDetail.Item("DiscWGST")))
                        .SetParameter("DiscWOGST", Convert.ToDecimal(drAcCsdAsDetail.Item("DiscWOGST")))
                        .SetParameter("ItemTotalWGST", Convert.ToDecimal(drAcCsdAsDetail.Item("ItemTotalWGST")))
                        .SetParameter("IsZeroPriceTradeIn", drAcCsdAsDetail.Item("IsZeroPriceTradeIn").ToString)
                        .SetParameter("IsSerialNoFrTradeIn", drAcCsdAsDetail.Item("IsSerialNoFrTradeIn").ToString)
                        ' sIsGSTItem fills the last positional argument.
                        .SetParameter("sIsGSTItem", drAcCsdAsDetail.Item("sIsGSTItem").ToString)
                        ' Appended after the header, inside the same transaction.
                        strSQL.AppendLine(.GenerateScript(.SQL))
                    End With
                Next

                ' One payment query runs per header, after its lines.
                objCmdAcCsmPaymentAsDetail = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmPaymentAsDetailSelect @DocumentNo#s")
                ' Payments for this document are appended after its lines.
                objCmdAcCsmPaymentAsDetail.SetParameter("DocumentNo", drDetail.Item("DocumentNo").ToString)

                ' Executed at once, but its rows only add script text. Nothing is written yet.
                dtAcCsmPaymentAsDetail = objCmdAcCsmPaymentAsDetail.ExecuteDataTable(eRscMaster)

                ' Payments are appended in the order the query returns them.
                For Each drAcCsmPaymentAsDetail In dtAcCsmPaymentAsDetail.Rows
                    ' This is the same 11-placeholder payment procedure as elsewhere.
                    objSmartCmd = New SmartCommand("Exec pfICenterSyncAcCSMPaymentiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @AcPaymentCode#s, @Amount#n, @CardNo#s, @ApprovalCode#s, @BankCharges#n, @BankName#s, @CardName#s, @PaymentType#s, @GLCode#s")

                    With objSmartCmd
                        ' DocumentNo is taken from the payment row, unlike the lines, which use
                        ' the header number.
                        .SetParameter("DocumentNo", drAcCsmPaymentAsDetail.Item("DocumentNo").ToString)
                        ' ItemNo is passed as text, so a DBNull becomes empty.
                        .SetParameter("ItemNo", drAcCsmPaymentAsDetail.Item("ItemNo").ToString)
                        .SetParameter("AcPaymentCode", drAcCsmPaymentAsDetail.Item("AcPaymentCode").ToString)
                        ' The text form of Amount is parsed under the current culture, and DBNull
                        ' throws FormatException.
                        .SetParameter("Amount", Convert.ToDecimal(drAcCsmPaymentAsDetail.Item("Amount").ToString))
                        .SetParameter("CardNo", drAcCsmPaymentAsDetail.Item("CardNo").ToString)
                        .SetParameter("ApprovalCode", drAcCsmPaymentAsDetail.Item("ApprovalCode").ToString)
                        ' BankCharges is parsed from text, and a DBNull throws FormatException.
                        .SetParameter("BankCharges", Convert.ToDecimal(drAcCsmPaymentAsDetail.Item("BankCharges").ToString))
                        ' The bank, card, type and GL code fields are text.
                        .SetParameter("BankName", drAcCsmPaymentAsDetail.Item("BankName").ToString)
                        .SetParameter("CardName", drAcCsmPaymentAsDetail.Item("CardName").ToString)
                        .SetParameter("PaymentType", drAcCsmPaymentAsDetail.Item("PaymentType").ToString)
                        .SetParameter("GLCode", drAcCsmPaymentAsDetail.Item("GLCode").ToString)
                        ' Payments close this header's part of the script.
                        strSQL.AppendLine(.GenerateScript(.SQL))
                    End With
                Next

                'Call posting - AcCsmConfirm
                objSmartCmd = New SmartCommand("Exec pfSyncSQLPostSalesAcCsmConfirm @DocumentNo#s, @RefNo#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n")

                ' DocumentNo and RefNo are both this header's number, so each document confirms
                ' itself once.
                With objSmartCmd
                    .SetParameter("DocumentNo", drDetail.Item("DocumentNo").ToString)
                    .SetParameter("RefNo", drDetail.Item("DocumentNo").ToString)
                    .SetParameter("CreateBy", "i-Center")
                    ' Now is read separately for each stamp, so CreateDate and EditDate may differ
                    ' slightly. Both are local time.
                    .SetParameter("CreateDate", Now)
                    .SetParameter("EditBy", "i-Center")
                    .SetParameter("EditDate", Now)
                    ' Stamp is 0 here as well.
                    .SetParameter("Stamp", 0)
                    ' Kept out of the transaction and sent only after the insert succeeds.
                    strSQLAcPostingConfirm.AppendLine(.GenerateScript(.SQL))
                End With
            Next
            ' This closes the transaction opened above whenever headers were found.
            If dtDetail.Rows.Count > 0 Then
                ' If no header rows were found, the script is empty and is still sent.
                strSQL.AppendLine("COMMIT")
            End If

            ' A failed insert is logged, the confirm script is skipped, and processing goes on to
            ' the next document.
            Try
                ' Disposed on every exit, including Continue For.
                Using objSQLCmd As New SqlClient.SqlCommand With {.CommandType = CommandType.Text}
                    With objSQLCmd
                        ' The whole script of the document goes out as one text.
                        .CommandText = strSQL.ToString
                        ' The timeout is in seconds, so 60000 gives the batch about 16.7 hours.
                        .CommandTimeout = 60000
                        ' The errors this call returns are added to eRscMaster, and a failed batch
                        ' skips the steps below for it, as an exception does.
                        Dim eRscSQL As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(objSQLCmd)
                        ' An error list with entries counts as failure.
                        If eRscSQL.Count > 0 Then
                            eRscMaster.Add(eRscSQL.Text)
                            ' Continue For skips the confirm step for this document.
                            Continue For
                        End If
                    End With
                End Using
            Catch ex As Exception
                ' The prefix tells insert failures apart from confirm failures.
                eRscMaster.Add("Unable to insert record to SmartSQL." & vbCrLf & ex.ToString)
                ' Continue For moves on to the next listed document.
                Continue For
            End Try

            'Call posting - AcCsmConfirm
            Try
                ' The confirmations for every document in this batch run through SmartCommand as
                ' one script, after the insert attempt. No IsSync flag is written in auto detail
                ' mode.
                objSmartCmd = New SmartCommand(strSQLAcPostingConfirm.ToString)
                ' All confirm statements of this document run together, and eRscMaster is passed
                ' so that the errors they report land in the same list.
                objSmartCmd.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                ' The failure is only logged, and the loop continues with the next document.
                eRscMaster.Add("Unable to insert record to AcCsmConfirm." & vbCrLf & ex.ToString)
            End Try
        Next
    End Sub

End Class
