''' <summary>
''' Runs the stock image synchronization for this client and records each run in the server's sync
''' log. StartProcess calls DownloadStockImage, which passes ProcessIsDownloadAll to SyncStockImage,
''' which reports through pbarMaster and ProcessLog. Afterwards a stored procedure saves the run's
''' times, status, trigger method and log text.
''' </summary>
Public Class sql90050SyncStockImage

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.AcClientSocketSyncID = SmartSyncControl.AcClientSocketSyncIDEnum.StockImage.ToString
    End Sub


    Protected Overrides Sub StartProcess()
        ' Lets pending window messages be handled before the download, which blocks the UI thread
        ' until it finishes.
        Application.DoEvents()
        DownloadStockImage()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        DoUpdateNow()
    End Sub

    Private Sub btnDownloadAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadAll.Click
        DoDownloadAllNow()
    End Sub

    Private Sub DownloadStockImage()
        ' Captured before synchronizing so the logged start and end times cover the whole sync
        ' run.
        Dim vProcessStartTime As DateTime = Now

        Dim vSyncStockImage As New SyncStockImage(ProcessIsDownloadAll)
        vSyncStockImage.SynchronizeData(pbarMaster, ProcessLog)

        Dim lsql As SmartCommand
        Dim vErrMsgs As New SmartAccErrMsgList
        Try
            lsql = New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
            With lsql
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance.AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.StockImage.ToString)
                .SetParameter("SyncDate", Today)
                .SetParameter("SyncStartTime", vProcessStartTime)
                .SetParameter("SyncEndTime", Now)
                ' Any text left in ProcessLog by the sync marks the run as Failed; only an empty
                ' log counts as Success.
                If ProcessLog.Text = String.Empty Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString)
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString)
                End If
                .SetParameter("SyncTriggerMethod", ProcessTriggerMethod.ToString)
                .SetParameter("SyncLog", ProcessLog.Text)
                .ExecuteNonQueryCommand(vErrMsgs)
            End With
        Catch ex As Exception
            ' An exception while saving the log entry is added to the error list, which then
            ' replaces ProcessLog.
            vErrMsgs.Add(ex.ToString)
            ProcessLog = vErrMsgs
        End Try
    End Sub
End Class
