' Base user control that runs a scheduled process from a timer, shows its status, and saves its
' run history and settings through stored-procedure calls. Each tick either refreshes the "Next
' run" label or runs the full cycle: SetProcessStart, BeforeProcess, StartProcess, AfterProcess,
' SetProcessEnd. It then judges success by whether ProcessLog collected any messages and writes a
' log row. LoadSetting reads the auto-run flag and interval into fields and editors, and the
' editor events write them back. ProcessLog, ProcessStatus, ProcessNextRunTime and
' ProcessTriggerMethod are shared between the timer cycle, the settings methods and the log
' dialog.
Imports DevExpress.XtraEditors
Public Class SmartSyncControlBase

    ''' <summary>
    ''' Defaults to auto-run disabled with a 60-minute interval until LoadSetting or the other
    ''' constructor supplies values.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.ProcessAutoRunEnabled = False
        Me.ProcessAutoRunInMinute = 60
    End Sub

    Public Sub New(ByVal AutoRunEnabled As Boolean, ByVal AutoRunInMinute As Integer)
        MyBase.New()
        InitializeComponent()
        Me.ProcessAutoRunEnabled = AutoRunEnabled
        Me.ProcessAutoRunInMinute = AutoRunInMinute
    End Sub

    Private Sub tmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain.Tick
        ' Not binds tighter than And, so this skips only when auto-run is off and the trigger is
        ' Auto. Pinning the next run time to Now means that once a caller changes
        ' ProcessTriggerMethod, the next tick finds the time already due and runs at once.
        If Not Me.ProcessAutoRunEnabled And ProcessTriggerMethod = ProcessTriggerMethodEnum.Auto Then
            Me.ProcessNextRunTime = Now
            lblNextProcessTime.Text = "Next run: " & Me.ProcessNextRunTime.ToString
            Exit Sub
        End If

        Dim aLog As SmartAccErrMsgList
        If Now >= Me.ProcessNextRunTime Then
            Try
                btnProcessState.ImageIndex = 2
                Me.ProcessLogDetail = String.Empty
                Me.ProcessLog = New SmartAccErrMsgList
                ' The timer is stopped for the whole cycle so a slow run cannot be re-entered by
                ' later ticks; Finally turns it back on.
                tmrMain.Enabled = False
                Me.SetProcessStart()
                Me.BeforeProcess()
                Me.StartProcess()
                Me.AfterProcess()
                Me.SetProcessEnd()
                ' Counted from when the run ends, not when it started: with a 60-minute interval
                ' and a run ending at 10:05, the next run is 11:05.
                Me.ProcessNextRunTime = Now.AddMinutes(Me.ProcessAutoRunInMinute)
                ' Failure is judged by messages collected in ProcessLog during the cycle, not only
                ' by exceptions.
                If Me.ProcessLog.Count > 0 Then
                    ProcessStatus = ProcessStatusEnum.Failed
                    btnProcessState.ImageIndex = 1
                    lblNextProcessTime.Text = "Process failed."
                    Me.ProcessLogDetail = String.Format("Failed. {0}{1}", vbNewLine, Me.ProcessLog.Text)

                    ' jika terjadi error saat synchronize, lakukan sign out
                    If Me.ProcessLog.Text.Contains("Session could not be found") Or Me.ProcessLog.Text.Contains("No connection could be made because the target machine actively refused it") Then
                        ' These two message texts, found anywhere in the log, end the session.
                        sql00000.PerformSignOut()
                    End If
                Else
                    ProcessStatus = ProcessStatusEnum.Success
                    btnProcessState.ImageIndex = 0
                    sql00000.lblConnectStatus.Visible = False
                    ' Elapsed time uses the end and start stamps set by SetProcessEnd and
                    ' SetProcessStart; 2.5 seconds shows as "2.5000 secs".
                    Me.ProcessLogDetail = String.Format("Success. Time Elapsed : {0}", Me.ProcessEndTime.Subtract(Me.ProcessStartTime).TotalSeconds.ToString("0.0000 secs"))
                End If
            Catch ex As Exception
                lblNextProcessTime.Text = "Process failed."
                Me.ProcessLogDetail = String.Format("Failed. {0}{1}", vbNewLine, ex)
                Me.ProcessLog.Add(ex.ToString)
                Me.ProcessStatus = ProcessStatusEnum.Failed
                btnProcessState.ImageIndex = 1
                sql00000.lblConnectStatus.Visible = True
            Finally
                ' Runs after success or failure, so the download-all flag lasts for one run.
                Me.ProcessIsDownloadAll = False
                tmrMain.Enabled = True
                aLog = New SmartAccErrMsgList
                Try
                    ' Records every completed attempt, with times, status, trigger and log text,
                    ' successful or not.
                    With New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                        .SetParameter("AcClientSocketID", SmartIMSSQLClientSocket.SmartClientEmbeddedDB.Instance.AcClientSocketID)
                        .SetParameter("AcClientSocketSyncID", Me.AcClientSocketSyncID)
                        .SetParameter("SyncDate", Today)
                        .SetParameter("SyncStartTime", Me.ProcessStartTime)
                        .SetParameter("SyncEndTime", Me.ProcessEndTime)
                        .SetParameter("SyncStatus", Me.ProcessStatus.ToString)
                        .SetParameter("SyncTriggerMethod", Me.ProcessTriggerMethod.ToString)
                        .SetParameter("SyncLog", ProcessLog.Text)
                        .ExecuteNonQueryCommand(aLog)
                    End With
                Catch ex As Exception
                    ' If saving the record fails, ProcessLog is replaced, so the log dialog then
                    ' shows this error instead of the run's own messages.
                    aLog.Add(ex.ToString)
                    Me.ProcessLog = aLog
                End Try
                ' Resetting to Auto makes a manual trigger apply to one run only.
                Me.ProcessTriggerMethod = ProcessTriggerMethodEnum.Auto

            End Try

        Else
            ' Not yet due; only the countdown label changes.
            Me.lblNextProcessTime.Text = "Next run: " & Me.ProcessNextRunTime.ToString
        End If

    End Sub

    Public Sub LoadSetting()
        Dim aLog As New SmartAccErrMsgList
        Try
            With New SmartCommand("exec pfGetAcClientSocketSQLSyncAsSetting @AcClientSocketID#s, @AcClientSocketSyncID#s")
                .SetParameter("AcClientSocketID", SmartIMSSQLClientSocket.SmartClientEmbeddedDB.Instance.AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", Me.AcClientSocketSyncID)
                ' Defaults are set before the row is read, so an empty result leaves auto-run off,
                ' 60 minutes and an Auto trigger.
                Dim dt As DataTable = .ExecuteDataTable(aLog)
                Me.ProcessAutoRunEnabled = False
                Me.ProcessAutoRunInMinute = 60
                Me.ProcessTriggerMethod = ProcessTriggerMethodEnum.Auto
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    ' Only the exact text "Y" enables auto-run; any other value disables it.
                    Me.ProcessAutoRunEnabled = dt.Rows(0).Item("SyncAutoRunEnabled").ToString.Equals("Y")
                    ' A null interval makes Convert.ToInt32 throw, landing in Catch with the
                    ' 60-minute default still in place.
                    Me.ProcessAutoRunInMinute = Convert.ToInt32(dt.Rows(0).Item("SyncAutoRunInMinute"))
                    chkSyncAutoRunEnabled.Checked = Me.ProcessAutoRunEnabled
                    txtSyncAutoRunInMinute.EditValue = Me.ProcessAutoRunInMinute
                End If
            End With
        Catch ex As Exception
            aLog.Add(ex.ToString)
            Me.ProcessLog = aLog
        Finally
            ' Whether loading succeeded or failed, the first run is scheduled one minute ahead.
            Me.ProcessNextRunTime = Now.AddMinutes(1)
        End Try
    End Sub
    Private Sub UpdateSynchronizeSettings()
        Dim aLog As New SmartAccErrMsgList
        Try
            With New SmartCommand("Exec pfSetAcClientSocketSQLSyncAsSetting @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncAutoRunInMinute#n, @SyncAutoRunEnabled#s")
                .SetParameter("AcClientSocketID", SmartIMSSQLClientSocket.SmartClientEmbeddedDB.Instance.AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", Me.AcClientSocketSyncID)
                ' The spin editor's value and the checkbox are saved as the interval and a "Y"/"N"
                ' flag.
                .SetParameter("SyncAutoRunInMinute", txtSyncAutoRunInMinute.EditValue)
                If chkSyncAutoRunEnabled.Checked Then
                    .SetParameter("SyncAutoRunEnabled", "Y")
                Else
                    .SetParameter("SyncAutoRunEnabled", "N")
                End If
                .ExecuteNonQueryCommand(aLog)
            End With
        Catch ex As Exception
            aLog.Add(ex.ToString)
            Me.ProcessLog = aLog
        End Try
        ' The in-memory settings follow the editors even when the save failed, so the timer can
        ' differ from what the database holds.
        Me.ProcessAutoRunEnabled = chkSyncAutoRunEnabled.Checked
        Me.ProcessAutoRunInMinute = txtSyncAutoRunInMinute.EditValue
    End Sub

    Private Sub UpdateSynchronizeSettingsTriggerByCheckBox()
        Dim aLog As New SmartAccErrMsgList
        Try
            With New SmartCommand("Exec pfSetAcClientSocketSQLSyncAsSetting @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncAutoRunInMinute#n, @SyncAutoRunEnabled#s")
                .SetParameter("AcClientSocketID", SmartIMSSQLClientSocket.SmartClientEmbeddedDB.Instance.AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", Me.AcClientSocketSyncID)
                .SetParameter("SyncAutoRunInMinute", txtSyncAutoRunInMinute.EditValue)
                ' Saves and applies the opposite of the checkbox's current Checked value, unlike
                ' UpdateSynchronizeSettings.
                If Not chkSyncAutoRunEnabled.Checked Then
                    .SetParameter("SyncAutoRunEnabled", "Y")
                Else
                    .SetParameter("SyncAutoRunEnabled", "N")
                End If
                .ExecuteNonQueryCommand(aLog)
            End With
        Catch ex As Exception
            aLog.Add(ex.ToString)
            Me.ProcessLog = aLog
        End Try
        Me.ProcessAutoRunEnabled = Not chkSyncAutoRunEnabled.Checked
        Me.ProcessAutoRunInMinute = txtSyncAutoRunInMinute.EditValue
    End Sub

    Private Sub btnProcessState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessState.Click

        Using frm As New sql20020ProcessLog
            ' A failed run shows the raw log messages; a successful one shows the detail text with
            ' elapsed time.
            If Me.ProcessStatus = ProcessStatusEnum.Failed Then
                frm.mmLog.Text = Me.ProcessLog.Text
            Else
                frm.mmLog.Text = Me.ProcessLogDetail
            End If
            frm.ShowDialog()
        End Using

    End Sub

    Private Sub txtSyncAutoRunInMinute_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSyncAutoRunInMinute.ValueChanged
        ' Only positive intervals are saved; zero or negative edits are ignored and the previous
        ' interval stays active.
        If txtSyncAutoRunInMinute.EditValue > 0 Then
            UpdateSynchronizeSettings()
        End If
    End Sub

    Private Sub chkSyncAutoRunEnabled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSyncAutoRunEnabled.Click
        ' Uses the inverted variant, so the stored flag is the reverse of Checked as read during
        ' this click.
        UpdateSynchronizeSettingsTriggerByCheckBox()
    End Sub

End Class
