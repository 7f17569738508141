' Downloads stock reference data for this client in nine steps run in a fixed order. Each step
' hands one Sync object the shared progress bar and the shared ProcessLog, then writes one status
' record through a stored procedure call. Every step follows the same pattern. It notes the start
' time and ProcessLog's count, runs SynchronizeData, then sends the socket ID, its own sync ID,
' the date, start and end times, a Success or Failed status, the trigger method and only its own
' new messages. Because the steps share ProcessLog, each reads its slice by count, and a failed
' record write replaces ProcessLog for every later step.
Imports SmartAccLibrary.SmartAccModule

Public Class cli90070SyncStock
    ''' <summary>
    ''' The base class gets the Stock sync ID for this form. DownloadStock uses the same enum value
    ''' for its own record, while the other eight steps each send a different value.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyBase.AcClientSocketSyncID = SmartSyncControl.AcClientSocketSyncIDEnum.Stock.ToString()
    End Sub
    ''' <summary>
    ''' Runs the nine steps one after another on the calling thread, and each returns before the
    ''' next starts. No step catches an exception thrown by its SynchronizeData, so such an
    ''' exception leaves StartProcess and the remaining steps do not run. DownloadStockLocation runs
    ''' before DownloadStock, although it is declared after it.
    ''' </summary>
    Protected Overrides Sub StartProcess()
        ' Lets pending window messages, such as a repaint, be handled before the synchronous steps
        ' hold the UI thread.
        Application.DoEvents()
        Me.DownloadStockBrand()
        Me.DownloadStockGroup()
        Me.DownloadStockCategory()
        Me.DownloadStockColor()
        Me.DownloadStockSize()
        Me.DownloadStockUom()
        Me.DownloadLocation()
        Me.DownloadStockLocation()
        Me.DownloadStock()
    End Sub
    ''' <summary>
    ''' Only forwards to the base class. Nothing in this class adds logic to the update path.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        MyBase.DoUpdateNow()

    End Sub

    ''' <summary>
    ''' Also only forwards. The ProcessIsDownloadAll flag that each step passes to its Sync object
    ''' belongs to the base class and is not set anywhere in this class.
    ''' </summary>
    Private Sub btnDownloadAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadAll.Click
        MyBase.DoDownloadAllNow()
    End Sub
    ''' <summary>
    ''' First of nine steps with one shape: time the sync, run it into the shared ProcessLog, then
    ''' write one status record. The notes on this method apply to every copy below. The copies
    ''' differ only in the Sync class they build and the enum value sent as AcClientSocketSyncID.
    ''' </summary>
    Private Sub DownloadStockBrand()

        ' Taken before the Sync object is built, so the recorded start time includes its
        ' construction as well as SynchronizeData.
        Dim dtProcessStart As Date = Now()


        ' ProcessIsDownloadAll is read here and passed to the constructor. Each later step reads
        ' it again when it starts.
        Dim SynchronizeStockBrand As New SyncStockBrand(Me.ProcessIsDownloadAll)
        ' ProcessLog is the same object for every step, and nothing here clears it between steps.
        ' Its count before the sync marks where this step's own messages begin.
        Dim intLogStart As Integer = Me.ProcessLog.Count
        ' Called outside the Try. If it throws, no record is written for this step and the
        ' exception leaves StartProcess. pbarMaster and ProcessLog are the same objects for every
        ' step.
        SynchronizeStockBrand.SynchronizeData(Me.pbarMaster, Me.ProcessLog)
        ' Serves the record write only. It reaches ProcessLog solely through the Catch below, so
        ' anything the command puts into ls without throwing is not copied to ProcessLog.
        Dim ls As New SmartAccLibrary.SmartAccErrMsgList
        Try
            ' One stored procedure call per step, so a full run writes up to nine records, each
            ' under its own sync ID.
            With New SmartAccLibrary.SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)

                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.StockBrand.ToString())
                ' SyncDate and SyncEndTime are read after SynchronizeData has returned. The span
                ' from SyncStartTime to SyncEndTime therefore covers the sync but not this record
                ' write.
                .SetParameter("SyncDate", Today())
                .SetParameter("SyncStartTime", dtProcessStart)
                .SetParameter("SyncEndTime", Now())

                ' Success only when this step added no message to ProcessLog. Any new message,
                ' even a warning, is logged as Failed.
                If Me.ProcessLog.Count = intLogStart Then
                    ' Example: three messages from earlier steps give intLogStart = 3. If this
                    ' sync adds none, Count is still 3 and Success is sent. If it adds two, Count
                    ' becomes 5 and Failed is sent.
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString())
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString())
                End If
                ' ProcessTriggerMethod is a base-class member read at this point. Each step's
                ' record carries whatever value it has when that step reaches this line.
                .SetParameter("SyncTriggerMethod", Me.ProcessTriggerMethod.ToString())
                ' Only this step's messages go to the server, not those of earlier steps.
                .SetParameter("SyncLog", String.Join(vbCrLf, Me.ProcessLog.Skip(intLogStart)))
                ' Runs the call with the SyncLog built just above. In the example with two new
                ' messages, Skip(3) leaves the fourth and fifth messages, which are joined with
                ' CRLF into one string. Messages from earlier steps are never sent again.
                .ExecuteNonQueryCommand(ls)
            End With

        Catch ex As Exception
            ' ex.ToString() puts the exception type, message and stack trace into one entry. After
            ' the replacement below, the next step counts from ls. Its intLogStart is 1 when ls
            ' holds only this exception.
            ls.Add(ex.ToString())
            ' Replaces the shared ProcessLog with ls. Earlier text is dropped, and the non-empty
            ' ls makes the whole run end as Failed.
            Me.ProcessLog = ls
        End Try

    End Sub
    ''' <summary>
    ''' Same shape as DownloadStockBrand, built on SyncStockGroup and recorded under the StockGroup
    ''' sync ID.
    ''' </summary>
    Private Sub DownloadStockGroup()

        Dim dtProcessStart As Date = Now()


        Dim SynchronizeStockGroup As New SyncStockGroup(Me.ProcessIsDownloadAll)
        ' If the previous step replaced ProcessLog in its Catch, this count is taken from that
        ' replacement list. Only messages added after the replacement are then judged and sent for
        ' this step.
        Dim intLogStart As Integer = Me.ProcessLog.Count
        ' The progress bar and log are handed over after the brand step has finished with them, so
        ' this sync appends after the brand messages.
        SynchronizeStockGroup.SynchronizeData(Me.pbarMaster, Me.ProcessLog)
        Dim ls As New SmartAccLibrary.SmartAccErrMsgList
        Try
            With New SmartAccLibrary.SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)

                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.StockGroup.ToString())
                .SetParameter("SyncDate", Today())
                .SetParameter("SyncStartTime", dtProcessStart)
                .SetParameter("SyncEndTime", Now())

                ' Same rule as above: no new message means Success, anything else means Failed.
                If Me.ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString())
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString())
                End If
                .SetParameter("SyncTriggerMethod", Me.ProcessTriggerMethod.ToString())
                .SetParameter("SyncLog", String.Join(vbCrLf, Me.ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(ls)
            End With

        Catch ex As Exception
            ls.Add(ex.ToString())
            ' Replaces the shared log, so the run ends as Failed.
            Me.ProcessLog = ls
        End Try

    End Sub

    ''' <summary>
    ''' Same shape, built on SyncStockCategory and recorded under the StockCategory sync ID. It runs
    ''' after groups and before colours.
    ''' </summary>
    Private Sub DownloadStockCategory()
        Dim dtProcessStart As Date = Now()


        Dim SynchronizeStockCategory As New SyncStockCategory(Me.ProcessIsDownloadAll)
        Dim intLogStart As Integer = Me.ProcessLog.Count
        ' Messages this sync adds land after those of the brand and group steps. The count taken
        ' just above is what separates them.
        SynchronizeStockCategory.SynchronizeData(Me.pbarMaster, Me.ProcessLog)
        Dim ls As New SmartAccLibrary.SmartAccErrMsgList
        Try
            With New SmartAccLibrary.SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)

                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.StockCategory.ToString())
                .SetParameter("SyncDate", Today())
                .SetParameter("SyncStartTime", dtProcessStart)
                .SetParameter("SyncEndTime", Now())

                If Me.ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString())
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString())
                End If
                .SetParameter("SyncTriggerMethod", Me.ProcessTriggerMethod.ToString())
                .SetParameter("SyncLog", String.Join(vbCrLf, Me.ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(ls)
            End With

        Catch ex As Exception
            ls.Add(ex.ToString())
            Me.ProcessLog = ls
        End Try

    End Sub

    ''' <summary>
    ''' Same shape, built on SyncStockColor and recorded under the StockColor sync ID.
    ''' </summary>
    Private Sub DownloadStockColor()
        Dim dtProcessStart As Date = Now()


        Dim SynchronizeStockColor As New SyncStockColor(Me.ProcessIsDownloadAll)
        Dim intLogStart As Integer = Me.ProcessLog.Count
        SynchronizeStockColor.SynchronizeData(Me.pbarMaster, Me.ProcessLog)
        Dim ls As New SmartAccLibrary.SmartAccErrMsgList
        Try
            With New SmartAccLibrary.SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)

                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.StockColor.ToString())
                .SetParameter("SyncDate", Today())
                .SetParameter("SyncStartTime", dtProcessStart)
                .SetParameter("SyncEndTime", Now())

                If Me.ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString())
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString())
                End If
                .SetParameter("SyncTriggerMethod", Me.ProcessTriggerMethod.ToString())
                .SetParameter("SyncLog", String.Join(vbCrLf, Me.ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(ls)
            End With

        Catch ex As Exception
            ls.Add(ex.ToString())
            Me.ProcessLog = ls
        End Try

    End Sub

    ''' <summary>
    ''' Same shape, built on SyncStockSize and recorded under the StockSize sync ID.
    ''' </summary>
    Private Sub DownloadStockSize()
        Dim dtProcessStart As Date = Now()


        Dim SynchronizeStockSize As New SyncStockSize(Me.ProcessIsDownloadAll)
        Dim intLogStart As Integer = Me.ProcessLog.Count
        SynchronizeStockSize.SynchronizeData(Me.pbarMaster, Me.ProcessLog)
        Dim ls As New SmartAccLibrary.SmartAccErrMsgList
        Try
            With New SmartAccLibrary.SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)

                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.StockSize.ToString())
                .SetParameter("SyncDate", Today())
                .SetParameter("SyncStartTime", dtProcessStart)
                .SetParameter("SyncEndTime", Now())

                If Me.ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString())
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString())
                End If
                .SetParameter("SyncTriggerMethod", Me.ProcessTriggerMethod.ToString())
                .SetParameter("SyncLog", String.Join(vbCrLf, Me.ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(ls)
            End With

        Catch ex As Exception
            ls.Add(ex.ToString())
            Me.ProcessLog = ls
        End Try

    End Sub

    ''' <summary>
    ''' Same shape, built on SyncStockUom and recorded under the StockUom sync ID. It is the last of
    ''' the stock attribute steps before locations.
    ''' </summary>
    Private Sub DownloadStockUom()
        Dim dtProcessStart As Date = Now()


        Dim SynchronizeStockUom As New SyncStockUom(Me.ProcessIsDownloadAll)
        Dim intLogStart As Integer = Me.ProcessLog.Count
        SynchronizeStockUom.SynchronizeData(Me.pbarMaster, Me.ProcessLog)
        Dim ls As New SmartAccLibrary.SmartAccErrMsgList
        Try
            With New SmartAccLibrary.SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)

                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.StockUom.ToString())
                .SetParameter("SyncDate", Today())
                .SetParameter("SyncStartTime", dtProcessStart)
                .SetParameter("SyncEndTime", Now())

                If Me.ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString())
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString())
                End If
                .SetParameter("SyncTriggerMethod", Me.ProcessTriggerMethod.ToString())
                .SetParameter("SyncLog", String.Join(vbCrLf, Me.ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(ls)
            End With

        Catch ex As Exception
            ls.Add(ex.ToString())
            Me.ProcessLog = ls
        End Try

    End Sub

    ''' <summary>
    ''' Same shape, built on SyncLocation and recorded under the Location sync ID. It runs
    ''' immediately before DownloadStockLocation.
    ''' </summary>
    Private Sub DownloadLocation()
        Dim dtProcessStart As Date = Now()


        Dim SynchronizeLocation As New SyncLocation(Me.ProcessIsDownloadAll)
        Dim intLogStart As Integer = Me.ProcessLog.Count
        SynchronizeLocation.SynchronizeData(Me.pbarMaster, Me.ProcessLog)
        Dim ls As New SmartAccLibrary.SmartAccErrMsgList
        Try
            With New SmartAccLibrary.SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)

                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.Location.ToString())
                .SetParameter("SyncDate", Today())
                .SetParameter("SyncStartTime", dtProcessStart)
                .SetParameter("SyncEndTime", Now())

                If Me.ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString())
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString())
                End If
                .SetParameter("SyncTriggerMethod", Me.ProcessTriggerMethod.ToString())
                .SetParameter("SyncLog", String.Join(vbCrLf, Me.ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(ls)
            End With

        Catch ex As Exception
            ls.Add(ex.ToString())
            Me.ProcessLog = ls
        End Try

    End Sub

    ''' <summary>
    ''' Last step that StartProcess runs. Its record uses the Stock sync ID, the same value the
    ''' constructor gives the form.
    ''' </summary>
    Private Sub DownloadStock()
        Dim dtProcessStart As Date = Now()


        ' Built with the flag as read now, after the eight earlier steps have run.
        Dim SynchronizeStock As New SyncStock(Me.ProcessIsDownloadAll)
        Dim intLogStart As Integer = Me.ProcessLog.Count
        SynchronizeStock.SynchronizeData(Me.pbarMaster, Me.ProcessLog)
        Dim ls As New SmartAccLibrary.SmartAccErrMsgList
        Try
            With New SmartAccLibrary.SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)

                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.Stock.ToString())
                .SetParameter("SyncDate", Today())
                .SetParameter("SyncStartTime", dtProcessStart)
                .SetParameter("SyncEndTime", Now())

                If Me.ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString())
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString())
                End If
                .SetParameter("SyncTriggerMethod", Me.ProcessTriggerMethod.ToString())
                .SetParameter("SyncLog", String.Join(vbCrLf, Me.ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(ls)
            End With

        Catch ex As Exception
            ls.Add(ex.ToString())
            Me.ProcessLog = ls
        End Try

    End Sub
    ''' <summary>
    ''' Runs before DownloadStock, although it is declared last.
    ''' </summary>
    Private Sub DownloadStockLocation()

        Dim dtProcessStart As Date = Now()


        ' The sync object is SyncStockLocationPrice, but the record below is written under the
        ' StockLocation sync ID, so the stored log lists this step as StockLocation.
        Dim SynchronizeStockLocation As New SyncStockLocationPrice(Me.ProcessIsDownloadAll)
        Dim intLogStart As Integer = Me.ProcessLog.Count
        SynchronizeStockLocation.SynchronizeData(Me.pbarMaster, Me.ProcessLog)
        Dim ls As New SmartAccLibrary.SmartAccErrMsgList
        Try
            With New SmartAccLibrary.SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)

                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.StockLocation.ToString())
                .SetParameter("SyncDate", Today())
                .SetParameter("SyncStartTime", dtProcessStart)
                .SetParameter("SyncEndTime", Now())

                If Me.ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString())
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString())
                End If
                .SetParameter("SyncTriggerMethod", Me.ProcessTriggerMethod.ToString())
                .SetParameter("SyncLog", String.Join(vbCrLf, Me.ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(ls)
            End With

        Catch ex As Exception
            ls.Add(ex.ToString())
            ' As in every step, the shared log is replaced only when building or running the
            ' record command throws. A failure reported by SynchronizeData alone still leaves
            ' ProcessLog in place.
            Me.ProcessLog = ls
        End Try

    End Sub

End Class
