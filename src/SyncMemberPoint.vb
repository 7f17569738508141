''' <summary>
''' Turns locally collected member point transactions into daily point adjustment documents on the
''' server, but only when the company's posting method is SUMMARY. SynchronizeData first reads the
''' posting settings into the two fields. Under any other method it only fills the progress bar.
''' Otherwise it reads the default counter and job number from the server and asks the local
''' database for the dates to post. For each date it builds one master record named after that date,
''' sends one detail line per transaction, and records a local confirmation for each line. It then
''' sends the master with the accumulated totals and runs the server posting procedure.
''' getMaxItemNumber supplies item numbers when the day's document already exists on the server.
''' </summary>
Public Class SyncMemberPoint
    Inherits SmartSync

    ''' <summary>
    ''' Both fields are reset from AcCompanySystemSetting at the start of every SynchronizeData
    ''' call.
    ''' </summary>
    Dim FPostingAction As enumSmartSQLPostingAction
    Dim FPostingMethod As enumSmartSQLPostingMethod

    Private Enum enumSmartSQLPostingMethod
        [SUMMARY] = 1
        [DETAIL] = 2
    End Enum

    Private Enum enumSmartSQLPostingAction
        [AUTO] = 1
        [MANUAL] = 2
    End Enum

    Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub

    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)  'Database 16 Postingin
        Dim SQLCmd As SmartCommand
        Dim FDefaultCounter As String
        Dim FDefaultJobNo As String
        Dim SQLClientCmd As SmartSQLClientCommand
        Dim SQLSettingCmd As New SmartCommand("Select SmartSQLPostingAction, SmartSQLPostingMethod From AcCompanySystemSetting Where AcCompanyID = @AcCompanyID#s")
        SQLSettingCmd.SetParameter("AcCompanyID", GetCompanyID)
        ' dtServerData is reused for the settings row. The company must have a row here, because
        ' Rows(0) is read without a check.
        dtServerData = SQLSettingCmd.ExecuteDataTable(eRscMaster)

        '-- Memberpoint Synchronization won't be posted for upload to internet database, as after posting the data from Postin to DBSmart, the AcMemberPoint
        '   will be posted and duplicate data will be created on the original database.

        If dtServerData.Rows(0)("SmartSQLPostingAction").ToString = enumSmartSQLPostingAction.AUTO.ToString Then
            ' The column text is compared with the enum name "AUTO". Any other value, including an
            ' empty one, gives MANUAL.
            FPostingAction = enumSmartSQLPostingAction.AUTO
        Else
            FPostingAction = enumSmartSQLPostingAction.MANUAL
        End If

        If dtServerData.Rows(0)("SmartSQLPostingMethod").ToString = enumSmartSQLPostingMethod.SUMMARY.ToString Then
            ' Only the exact text "SUMMARY" selects summary posting. Any other value falls back to
            ' DETAIL, which skips all posting below.
            FPostingMethod = enumSmartSQLPostingMethod.SUMMARY
        Else
            FPostingMethod = enumSmartSQLPostingMethod.DETAIL
        End If

        '-- Entertain the detailed method at this moment.

        '-- Not posted if the method is detail, reason the trigger trgPointAdjD_AIU is already programmed to insert to AcMemberPoint
        If FPostingMethod = enumSmartSQLPostingMethod.DETAIL Then
            ' No data is sent in this branch; the bar is simply jumped to its current maximum.
            pbarMaster.Position = pbarMaster.Properties.Maximum
        Else
            SQLClientCmd = New SmartSQLClientCommand("Select DefaultCounter, JobNo From AcDefAcc with (NoLock)")
            Dim dtDefACC As DataTable = SQLClientCmd.ExecuteDataTable(eRscMaster)
            ' Only the first AcDefAcc row is used. Its counter and job number are stamped on every
            ' master and detail record built below.
            FDefaultCounter = dtDefACC.Rows(0)("DefaultCounter").ToString
            FDefaultJobNo = dtDefACC.Rows(0)("JobNo").ToString

            '-- Get data From Member POint
            '   From SmartSQL2 Setting
            '   If Point tried to use only 1 decimal only then modify the Point Column in database & other related table with 1 decimal only.

            Dim isExists As Boolean = False

            '-- This selection is diferentiate in such the selection of SmartSQL2 and SmartSQL5. Thus SP is not shared at all.
            SQLCmd = New SmartCommand("Exec dbo.pfSyncSQLMemberPointSelectDateForPosting @AcClientSocketSQLID#s")
            ' This returns the local dates still to be posted for this client socket. Each row
            ' becomes one daily summary document.
            SQLCmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
            Dim dtMain As DataTable = SQLCmd.ExecuteDataTable(eRscMaster)
            Dim AcPointAdjM As AcPointAdjM
            Dim AcPointAdjD As AcPointAdjD

            For Each drLoop As DataRow In dtMain.Rows
                '-- Pointing Adj M
                AcPointAdjM = New AcPointAdjM
                With AcPointAdjM
                    ' The document number is the date formatted as yyyyMMdd. That gives one
                    ' summary per day, and a rerun for the same day reuses the same number.
                    .DocumentNo = String.Format("{0:yyyyMMdd}", Convert.ToDateTime(drLoop("DocumentDate")))
                    .DocumentDate = Convert.ToDateTime(drLoop("DocumentDate"))
                    .Counter = FDefaultCounter
                    .CreateBy = "SMART"
                    .CreateDate = Now
                    .EditBy = "SMART"
                    .EditDate = Now
                    .JobNo = FDefaultJobNo
                    .Remark = "Point Summary of " & Convert.ToDateTime(drLoop("DocumentDate"))
                    ' The totals start at zero and are built up from the detail rows in the inner
                    ' loop.
                    .TotalPlusPoint = 0
                    .TotalMinusPoint = 0
                    .TotalPoint = 0
                    .TrxDate = SmartLib.SmartBOMDate(Convert.ToDateTime(drLoop("DocumentDate")))
                    .AdjustmentType = AcPointAdjM.enumAdjustmentType.ADD.ToString
                    .PlusMinus = "+"
                End With

                '-- Checking if the same document no exists
                SQLClientCmd = New SmartSQLClientCommand("exec dbo.pfICenterSyncAcPointAdjMIsExists @DocumentNo#s")
                SQLClientCmd.SetParameter("DocumentNo", AcPointAdjM.DocumentNo)

                Dim dt As DataTable = SQLClientCmd.ExecuteDataTable(eRscMaster)
                ' Any returned row means the master already exists on the server. That decides
                ' which detail procedure and which item number source are used below.
                isExists = dt.Rows.Count > 0

                '-- Starts Insert each transaction to Ajd M & Adj D
                SQLCmd = New SmartCommand("Exec dbo.pfSyncSQLMemberPointSelectTransaction @TransactionDate#d, @AcClientSocketSQLID#s")
                SQLCmd.SetParameter("TransactionDate", Convert.ToDateTime(drLoop("DocumentDate")))
                SQLCmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
                ' This fetches the day's point transactions for the client socket, and each row
                ' becomes one detail line.
                Dim dtLoop As DataTable = SQLCmd.ExecuteDataTable(eRscMaster)

                ' Item numbers start at 1 for each document. The running value is sent only when
                ' the document is new.
                Dim itemno As Integer = 1

                pbarMaster.Position = 0
                ' The bar is reset for each date, so it shows progress within the current day
                ' rather than across all dates.
                pbarMaster.Properties.Maximum = dtLoop.Rows.Count
                For Each dr As DataRow In dtLoop.Rows
                    pbarMaster.Position = pbarMaster.Position + 1
                    Application.DoEvents()
                    '-- Pointing Adjustment D
                    AcPointAdjD = New AcPointAdjD
                    With AcPointAdjD
                        .DocumentNo = AcPointAdjM.DocumentNo
                        .ItemNo = itemno
                        .Counter = AcPointAdjM.Counter
                        .CreateBy = AcPointAdjM.CreateBy
                        .CreateDate = Now
                        .EditBy = AcPointAdjM.EditBy
                        .EditDate = Now
                        .JobNo = AcPointAdjM.JobNo
                        .CardID = dr("AcCustomerID").ToString
                        .MemberNumber = dr("MemberNo").ToString
                        .PointMethod = dr("PointMethod").ToString
                        .Point = Convert.ToDouble(dr("PointCollect"))
                        ' Zero counts as a plus adjustment. A negative PointCollect gives "-" and
                        ' MINUS while Point keeps its sign.
                        If .Point >= 0 Then
                            .PlusMinus = "+"
                            .AdjustmentType = AcPointAdjM.enumAdjustmentType.ADD.ToString
                        Else
                            .PlusMinus = "-"
                            .AdjustmentType = AcPointAdjM.enumAdjustmentType.MINUS.ToString
                        End If
                        ' BalancePoint is set equal to Point for every line.
                        .BalancePoint = .Point
                        .Notes = String.Empty
                    End With

                    itemno = itemno + 1

                    '-- Add the point to grand total.
                    AcPointAdjM.TotalPoint = AcPointAdjM.TotalPoint + AcPointAdjD.Point
                    ' Minus points are added with their negative sign. For example, lines of 10,
                    ' -3 and 5 give TotalPoint 12, TotalPlusPoint 15 and TotalMinusPoint -3.
                    If AcPointAdjD.Point >= 0 Then
                        AcPointAdjM.TotalPlusPoint = AcPointAdjM.TotalPlusPoint + AcPointAdjD.Point
                    Else
                        AcPointAdjM.TotalMinusPoint = AcPointAdjM.TotalMinusPoint + AcPointAdjD.Point
                    End If

                    ' When the document already exists, the item number comes from
                    ' getMaxItemNumber instead of the local counter. New lines are therefore
                    ' numbered after those already stored on the server.
                    If isExists = True Then
                        ' On 26 Mei 2010, changed this sp to Insert Only so no duplication 
                        Dim SQLClientCmdM As New SmartSQLClientCommand("Exec dbo.pfICenterSyncAcPointAdjDAddNewUpdateExistsByItemNo @DocumentNo#s, @ItemNo#n, @Point#n, @Notes#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @JobNo#s, @AdjustmentType#s, @CardID#s, @Counter#s, @PointMethod#s, @PlusMinus#s, @BalancePoint#n, @MemberNumber#s")

                        With SQLClientCmdM
                            .SetParameter("DocumentNo", AcPointAdjD.DocumentNo)
                            ' The number is queried once per row, so each insert sees the lines
                            ' written by the previous iterations.
                            .SetParameter("ItemNo", getMaxItemNumber(AcPointAdjD.DocumentNo))
                            .SetParameter("Point", AcPointAdjD.Point)
                            .SetParameter("Notes", AcPointAdjD.Notes)
                            .SetParameter("CreateBy", AcPointAdjD.CreateBy)
                            .SetParameter("CreateDate", AcPointAdjD.CreateDate)
                            .SetParameter("EditBy", AcPointAdjD.EditBy)
                            .SetParameter("EditDate", AcPointAdjD.EditDate)
                            .SetParameter("JobNo", AcPointAdjD.JobNo)
                            .SetParameter("AdjustmentType", AcPointAdjD.AdjustmentType)
                            .SetParameter("CardID", AcPointAdjD.CardID)
                            .SetParameter("Counter", AcPointAdjD.Counter)
                            .SetParameter("PointMethod", AcPointAdjD.PointMethod)
                            .SetParameter("PlusMinus", AcPointAdjD.PlusMinus)
                            .SetParameter("BalancePoint", AcPointAdjD.BalancePoint)
                            .SetParameter("MemberNumber", AcPointAdjD.MemberNumber)
                            .ExecuteNonQueryCommand(eRscMaster)
                        End With

                    Else
                        ' For a new document the running itemno is sent: 1, 2, 3 and so on in
                        ' transaction order.
                        Dim SQLClientCmdM As New SmartSQLClientCommand("Exec dbo.pfICenterSyncAcPointAdjDAddNewUpdateExists @DocumentNo#s, @ItemNo#n, @Point#n, @Notes#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @JobNo#s, @AdjustmentType#s, @CardID#s, @Counter#s, @PointMethod#s, @PlusMinus#s, @BalancePoint#n, @MemberNumber#s")

                        With SQLClientCmdM
                            .SetParameter("DocumentNo", AcPointAdjD.DocumentNo)
                            .SetParameter("ItemNo", AcPointAdjD.ItemNo)
                            .SetParameter("Point", AcPointAdjD.Point)
                            .SetParameter("Notes", AcPointAdjD.Notes)
                            .SetParameter("CreateBy", AcPointAdjD.CreateBy)
                            .SetParameter("CreateDate", AcPointAdjD.CreateDate)
                            .SetParameter("EditBy", AcPointAdjD.EditBy)
                            .SetParameter("EditDate", AcPointAdjD.EditDate)
                            .SetParameter("JobNo", AcPointAdjD.JobNo)
                            .SetParameter("AdjustmentType", AcPointAdjD.AdjustmentType)
                            .SetParameter("CardID", AcPointAdjD.CardID)
                            .SetParameter("Counter", AcPointAdjD.Counter)
                            .SetParameter("PointMethod", AcPointAdjD.PointMethod)
                            .SetParameter("PlusMinus", AcPointAdjD.PlusMinus)
                            .SetParameter("BalancePoint", AcPointAdjD.BalancePoint)
                            .SetParameter("MemberNumber", AcPointAdjD.MemberNumber)
                            .ExecuteNonQueryCommand(eRscMaster)
                        End With
                    End If

                    '-- Update the Local Database of confirmation sync
                    SQLCmd = New SmartCommand("Exec dbo.pfSyncSQLAcMemberPointConfirmAddNewUpdateExists @AcCustomerID#s, @DocumentDate#d, @RefNo#s")
                    ' This records locally, by customer and document date, that the points went
                    ' out under this document number.
                    With SQLCmd
                        .SetParameter("AcCustomerID", AcPointAdjD.CardID)
                        .SetParameter("DocumentDate", AcPointAdjM.DocumentDate)
                        .SetParameter("RefNo", AcPointAdjD.DocumentNo)
                        .ExecuteNonQueryCommand(eRscMaster)

                    End With
                Next

                '-- After loop then only insert the AcPointAdjM since we need to get the TotalPointEarned
                SQLClientCmd = New SmartSQLClientCommand("Exec dbo.pfICenterSyncAcPointAdjMAddNewUpdateExists @DocumentNo#s, @DocumentDate#d, @Remark#s, @TotalPoint#n, @JobNo#s, @Counter#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @PlusMinus#s, @AdjustmentType#s, @TotalPlusPoint#n, @TotalMinusPoint#n, @TrxDate#d")
                ' The master is sent only after every line, because its totals are known only
                ' then. A date with no transaction rows still sends a master with all totals at
                ' zero.
                With SQLClientCmd
                    .SetParameter("DocumentNo", AcPointAdjM.DocumentNo)
                    .SetParameter("DocumentDate", AcPointAdjM.DocumentDate)
                    .SetParameter("Remark", AcPointAdjM.Remark)
                    .SetParameter("TotalPoint", AcPointAdjM.TotalPoint)
                    .SetParameter("JobNo", AcPointAdjM.JobNo)
                    .SetParameter("Counter", AcPointAdjM.Counter)
                    .SetParameter("CreateBy", AcPointAdjM.CreateBy)
                    .SetParameter("CreateDate", AcPointAdjM.CreateDate)
                    .SetParameter("EditBy", AcPointAdjM.EditBy)
                    .SetParameter("EditDate", AcPointAdjM.EditDate)
                    .SetParameter("PlusMinus", AcPointAdjM.PlusMinus)
                    .SetParameter("AdjustmentType", AcPointAdjM.AdjustmentType)
                    .SetParameter("TotalPlusPoint", AcPointAdjM.TotalPlusPoint)
                    .SetParameter("TotalMinusPoint", AcPointAdjM.TotalMinusPoint)
                    .SetParameter("TrxDate", AcPointAdjM.TrxDate)
                    .ExecuteNonQueryCommand(eRscMaster)
                End With

                '-- Posting the Summary of member point per-day here.
                '-- After inserting the detail also return the point to the master table.
                SQLClientCmd = New SmartSQLClientCommand("Exec dbo.pfPostTrxMemberPointAdj @DocumentNo#s, @DocumentGroup#s")
                ' Posting runs once per date, after both the master and its lines are on the
                ' server, with an empty document group.
                With SQLClientCmd
                    .SetParameter("DocumentNo", AcPointAdjM.DocumentNo)
                    .SetParameter("DocumentGroup", String.Empty)
                    .ExecuteNonQueryCommand(eRscMaster)
                End With
            Next

        End If

    End Sub

    ''' <summary>
    ''' Returns the highest stored ItemNo for the document plus one, or 1 through IsNull when none
    ''' exist; for example, stored items 1 to 4 give 5. It uses the ExecuteDataTable overload
    ''' without an error list, and reads Rows(0) directly.
    ''' </summary>
    Private Function getMaxItemNumber(ByVal sDocumentNo As String) As Integer
        '-- Get max of ItemNo
        Dim SQLClientCmd As New SmartSQLClientCommand("Select IsNull(Max(ItemNo) + 1,1) as ItemNo From AcPointAdjD Where DocumentNo = @DocumentNo#s")
        SQLClientCmd.SetParameter("DocumentNo", sDocumentNo)
        Return Convert.ToInt32(SQLClientCmd.ExecuteDataTable.Rows(0)("ItemNo"))
    End Function

End Class
