''' <summary>
''' Downloads a series of lookup tables and then members, and records one process-log row per step
''' by running the stored procedure pfSetAcClientSocketSQLSyncAsProcessLog. StartProcess calls ten
''' private Download methods in a fixed order. Each one builds its Sync object with
''' ProcessIsDownloadAll, passes the shared pbarMaster and ProcessLog to SynchronizeData, and then
''' writes a row. ProcessLog is the state all steps share. Each step notes its Count before the
''' download, treats any growth as failure, and logs only the entries added after that point. If a
''' log write fails, ProcessLog is replaced, so the next step counts from the replacement list.
''' </summary>
Public Class cli90110SyncMember
    ''' <summary>
    ''' The control's own sync ID is Member, the same ID DownloadMember logs under. The other nine
    ''' steps each log under their own ID.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' InitializeComponent runs before the sync ID is assigned, so the designer-built controls
        ' exist before this constructor touches any property.
        Me.InitializeComponent()

        'constructor
        Me.AcClientSocketSyncID = SmartSyncControl.AcClientSocketSyncIDEnum.Member.ToString
    End Sub

    ''' <summary>
    ''' Ten downloads run one after another on the calling thread, each writing one process-log row.
    ''' An exception from any SynchronizeData call is not caught here and ends the run, so the
    ''' remaining steps are skipped.
    ''' </summary>
    Protected Overrides Sub StartProcess()
        ' DoEvents lets pending window messages, such as repainting the panel, be handled once
        ' before the blocking sequence starts.
        System.Windows.Forms.Application.DoEvents()

        ' pbarMaster and ProcessLog are the same objects for every step. Every Sync is built with
        ' the same ProcessIsDownloadAll flag.
        DownloadMemberEthnic()
        ' Each call starts only after the one before has returned, because SynchronizeData runs
        ' synchronously. If the step before replaced ProcessLog, this step counts from the
        ' replacement.
        DownloadCustomerGroup()
        DownloadSalesman()
        DownloadMemberIncome()
        DownloadMemberInterest()
        DownloadMemberOccupation()
        DownloadArea()
        DownloadTerm()
        ' MemberSetting is the last lookup step, so its row is written before the member download
        ' begins.
        DownloadMemberSetting()

        ' DownloadMember is kept last, after every lookup download has finished.
        DownloadMember()
    End Sub

    ''' <summary>
    ''' A click only calls DoProcessNow. The trigger method that every step logs is read from
    ''' ProcessTriggerMethod and is not set in this handler.
    ''' </summary>
    Private Sub btnSynchronize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSynchronize.Click
        DoProcessNow()
    End Sub

    ''' <summary>
    ''' Runs one download and then writes its log row. The ProcessLog count taken just before
    ''' SynchronizeData marks where this step's messages begin, and that index decides both the
    ''' status and the logged text.
    ''' </summary>
    Private Sub DownloadMemberEthnic()
        ' This local shadows the control's ProcessStartTime property, so this step leaves that
        ' property unchanged. The value only feeds SyncStartTime.
        Dim ProcessStartTime As Date = Now
        ' ProcessIsDownloadAll is evaluated when the object is built, so the Sync object gets the
        ' value in effect as this step starts.
        Dim Sync As New SyncMemberEthnic(ProcessIsDownloadAll)
        ' Example: if 3 entries are already in ProcessLog, intLogStart is 3. If SynchronizeData
        ' adds 2, Count becomes 5, the status is Failed, and SyncLog holds entries 3 and 4 joined
        ' by CRLF.
        Dim intLogStart As Integer = ProcessLog.Count
        ' The status check below depends on SynchronizeData reporting problems by adding entries
        ' to ProcessLog. A problem that adds nothing is logged as Success.
        Sync.SynchronizeData(pbarMaster, ProcessLog)

        'Write ProcessLog
        Dim sErrMsgList As New SmartAccErrMsgList
        ' Only writing the log row is guarded. An exception from SynchronizeData above propagates
        ' out of StartProcess.
        Try
            ' Each placeholder matches one SetParameter call below, which names it without the @
            ' and the suffix. All eight are set on every path, because both branches of the status
            ' check set SyncStatus.
            Dim smd As SmartCommand = New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
            With smd
                ' The socket ID is read from SmartClientEmbeddedDB.Instance() at each write rather
                ' than stored on this control.
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.MemberEthnic.ToString)
                ' Today and Now are read when the parameters are set, after the download. A run
                ' from 23:59:50 to 00:00:10 is logged with the later day's date and a start time
                ' on the day before.
                .SetParameter("SyncDate", Today)
                ' This is the local captured before the Sync object was built. The logged span
                ' therefore covers construction, download and the parameter setup before
                ' SyncEndTime.
                .SetParameter("SyncStartTime", ProcessStartTime)
                .SetParameter("SyncEndTime", Now)
                ' The status depends only on whether this step added a message to ProcessLog;
                ' text already there from an earlier step is neither counted nor logged again.
                If ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString)
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString)
                End If
                .SetParameter("SyncTriggerMethod", ProcessTriggerMethod.ToString)
                ' Skip(intLogStart) keeps only the entries appended since this step began. When
                ' none were added, the log text is empty and the status above is Success.
                .SetParameter("SyncLog", String.Join(vbCrLf, ProcessLog.Skip(intLogStart)))
                ' Messages the command reports go into sErrMsgList. They reach ProcessLog only if
                ' an exception follows.
                .ExecuteNonQueryCommand(sErrMsgList)
            End With

        Catch ex As Exception
            ' ex.ToString gives the exception type, message and stack trace, not just the message.
            sErrMsgList.Add(ex.ToString)
            ' ProcessLog is replaced, not appended to. It then holds the exception text plus
            ' anything the command added, and the sync messages it held before are no longer in
            ' it. Later steps see this list.
            ProcessLog = sErrMsgList
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as DownloadMemberEthnic; only the Sync class and the logged AcClientSocketSyncID
    ''' differ. Keep each pair matched when copying this pattern.
    ''' </summary>
    Private Sub DownloadCustomerGroup()
        Dim ProcessStartTime As Date = Now
        Dim Sync As New SyncCusGroup(ProcessIsDownloadAll)
        Dim intLogStart As Integer = ProcessLog.Count
        ' If this call throws, DownloadSalesman and every later step never run, and no row is
        ' written for CustomerGroup.
        Sync.SynchronizeData(pbarMaster, ProcessLog)

        'Write ProcessLog
        Dim sErrMsgList As New SmartAccErrMsgList
        Try
            Dim smd As SmartCommand = New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
            With smd
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)
                ' The logged ID is CusGroup, not the method name, so rows for this step are found
                ' under CusGroup.
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.CusGroup.ToString)
                .SetParameter("SyncDate", Today)
                .SetParameter("SyncStartTime", ProcessStartTime)
                ' SyncEndTime is read after the earlier parameters are set, so it is not earlier
                ' than ProcessStartTime unless the system clock moves back.
                .SetParameter("SyncEndTime", Now)
                If ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString)
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString)
                End If
                .SetParameter("SyncTriggerMethod", ProcessTriggerMethod.ToString)
                .SetParameter("SyncLog", String.Join(vbCrLf, ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(sErrMsgList)
            End With

        Catch ex As Exception
            sErrMsgList.Add(ex.ToString)
            ' After this replacement, DownloadSalesman takes its intLogStart from the new list's
            ' Count, which is at least 1 because the exception text is in it.
            ProcessLog = sErrMsgList
        End Try
    End Sub

    ''' <summary>
    ''' Third step, logged under Salesman. Its starting count includes anything the first two steps
    ''' left in ProcessLog, so only its own additions affect its status.
    ''' </summary>
    Private Sub DownloadSalesman()
        Dim ProcessStartTime As Date = Now
        Dim Sync As New SyncSalesman(ProcessIsDownloadAll)
        Dim intLogStart As Integer = ProcessLog.Count
        Sync.SynchronizeData(pbarMaster, ProcessLog)

        'Write ProcessLog
        Dim sErrMsgList As New SmartAccErrMsgList
        Try
            Dim smd As SmartCommand = New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
            With smd
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)
                ' Enum ToString gives the member name, so the stored ID text changes if this enum
                ' member is renamed.
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.Salesman.ToString)
                .SetParameter("SyncDate", Today)
                .SetParameter("SyncStartTime", ProcessStartTime)
                .SetParameter("SyncEndTime", Now)
                If ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString)
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString)
                End If
                .SetParameter("SyncTriggerMethod", ProcessTriggerMethod.ToString)
                .SetParameter("SyncLog", String.Join(vbCrLf, ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(sErrMsgList)
            End With

        Catch ex As Exception
            sErrMsgList.Add(ex.ToString)
            ' When this runs, DownloadMemberIncome sees a list that no longer holds the earlier
            ' steps' sync messages.
            ProcessLog = sErrMsgList
        End Try
    End Sub

    ''' <summary>
    ''' Fourth step, logged under MemberIncome, and built the same way as DownloadMemberEthnic.
    ''' </summary>
    Private Sub DownloadMemberIncome()
        Dim ProcessStartTime As Date = Now
        Dim Sync As New SyncMemberIncome(ProcessIsDownloadAll)
        Dim intLogStart As Integer = ProcessLog.Count
        Sync.SynchronizeData(pbarMaster, ProcessLog)

        'Write ProcessLog
        Dim sErrMsgList As New SmartAccErrMsgList
        Try
            Dim smd As SmartCommand = New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
            With smd
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.MemberIncome.ToString)
                .SetParameter("SyncDate", Today)
                .SetParameter("SyncStartTime", ProcessStartTime)
                .SetParameter("SyncEndTime", Now)
                If ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString)
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString)
                End If
                .SetParameter("SyncTriggerMethod", ProcessTriggerMethod.ToString)
                ' Entries the command adds to sErrMsgList are not in this text. They are built
                ' into the next ProcessLog only if an exception follows.
                .SetParameter("SyncLog", String.Join(vbCrLf, ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(sErrMsgList)
            End With

        Catch ex As Exception
            sErrMsgList.Add(ex.ToString)
            ProcessLog = sErrMsgList
        End Try
    End Sub

    ''' <summary>
    ''' Fifth step, logged under MemberInterest. It has the same start-count, status and
    ''' replace-on-error rules as the steps before it.
    ''' </summary>
    Private Sub DownloadMemberInterest()
        Dim ProcessStartTime As Date = Now
        Dim Sync As New SyncMemberInterest(ProcessIsDownloadAll)
        Dim intLogStart As Integer = ProcessLog.Count
        Sync.SynchronizeData(pbarMaster, ProcessLog)

        'Write ProcessLog
        Dim sErrMsgList As New SmartAccErrMsgList
        Try
            Dim smd As SmartCommand = New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
            With smd
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.MemberInterest.ToString)
                .SetParameter("SyncDate", Today)
                .SetParameter("SyncStartTime", ProcessStartTime)
                .SetParameter("SyncEndTime", Now)
                ' Comparing counts, not reading entry text, means any added entry, whatever it
                ' says, marks this step Failed.
                If ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString)
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString)
                End If
                .SetParameter("SyncTriggerMethod", ProcessTriggerMethod.ToString)
                .SetParameter("SyncLog", String.Join(vbCrLf, ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(sErrMsgList)
            End With

        Catch ex As Exception
            sErrMsgList.Add(ex.ToString)
            ProcessLog = sErrMsgList
        End Try
    End Sub

    ''' <summary>
    ''' Sixth step, logged under MemberOccupation.
    ''' </summary>
    Private Sub DownloadMemberOccupation()
        Dim ProcessStartTime As Date = Now
        Dim Sync As New SyncMemberOccupation(ProcessIsDownloadAll)
        Dim intLogStart As Integer = ProcessLog.Count
        ' The same pbarMaster is passed here as to every other step, so progress for this table
        ' shows on the bar the earlier steps used.
        Sync.SynchronizeData(pbarMaster, ProcessLog)

        'Write ProcessLog
        Dim sErrMsgList As New SmartAccErrMsgList
        Try
            Dim smd As SmartCommand = New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
            With smd
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.MemberOccupation.ToString)
                .SetParameter("SyncDate", Today)
                .SetParameter("SyncStartTime", ProcessStartTime)
                .SetParameter("SyncEndTime", Now)
                If ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString)
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString)
                End If
                .SetParameter("SyncTriggerMethod", ProcessTriggerMethod.ToString)
                .SetParameter("SyncLog", String.Join(vbCrLf, ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(sErrMsgList)
            End With

        Catch ex As Exception
            sErrMsgList.Add(ex.ToString)
            ProcessLog = sErrMsgList
        End Try
    End Sub

    ''' <summary>
    ''' Seventh step, logged under Area.
    ''' </summary>
    Private Sub DownloadArea()
        Dim ProcessStartTime As Date = Now
        Dim Sync As New SyncArea(ProcessIsDownloadAll)
        Dim intLogStart As Integer = ProcessLog.Count
        Sync.SynchronizeData(pbarMaster, ProcessLog)

        'Write ProcessLog
        Dim sErrMsgList As New SmartAccErrMsgList
        Try
            Dim smd As SmartCommand = New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
            With smd
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)
                ' Rows for this step are stored under the name of the Area enum member.
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.Area.ToString)
                .SetParameter("SyncDate", Today)
                .SetParameter("SyncStartTime", ProcessStartTime)
                .SetParameter("SyncEndTime", Now)
                If ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString)
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString)
                End If
                .SetParameter("SyncTriggerMethod", ProcessTriggerMethod.ToString)
                .SetParameter("SyncLog", String.Join(vbCrLf, ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(sErrMsgList)
            End With

        Catch ex As Exception
            sErrMsgList.Add(ex.ToString)
            ProcessLog = sErrMsgList
        End Try
    End Sub

    ''' <summary>
    ''' Eighth step, logged under Term.
    ''' </summary>
    Private Sub DownloadTerm()
        Dim ProcessStartTime As Date = Now
        Dim Sync As New SyncTerm(ProcessIsDownloadAll)
        Dim intLogStart As Integer = ProcessLog.Count
        Sync.SynchronizeData(pbarMaster, ProcessLog)

        'Write ProcessLog
        Dim sErrMsgList As New SmartAccErrMsgList
        Try
            Dim smd As SmartCommand = New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
            With smd
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.Term.ToString)
                .SetParameter("SyncDate", Today)
                .SetParameter("SyncStartTime", ProcessStartTime)
                .SetParameter("SyncEndTime", Now)
                ' A run where earlier steps failed can still log Success here, because only the
                ' entries added since intLogStart count.
                If ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString)
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString)
                End If
                .SetParameter("SyncTriggerMethod", ProcessTriggerMethod.ToString)
                .SetParameter("SyncLog", String.Join(vbCrLf, ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(sErrMsgList)
            End With

        Catch ex As Exception
            sErrMsgList.Add(ex.ToString)
            ProcessLog = sErrMsgList
        End Try
    End Sub

    ''' <summary>
    ''' Ninth step, logged under MemberSetting. It is the last step before the member download.
    ''' </summary>
    Private Sub DownloadMemberSetting()
        Dim ProcessStartTime As Date = Now
        Dim Sync As New SyncMemberSetting(ProcessIsDownloadAll)
        Dim intLogStart As Integer = ProcessLog.Count
        Sync.SynchronizeData(pbarMaster, ProcessLog)

        'Write ProcessLog
        Dim sErrMsgList As New SmartAccErrMsgList
        Try
            Dim smd As SmartCommand = New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
            With smd
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.MemberSetting.ToString)
                .SetParameter("SyncDate", Today)
                .SetParameter("SyncStartTime", ProcessStartTime)
                .SetParameter("SyncEndTime", Now)
                If ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString)
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString)
                End If
                .SetParameter("SyncTriggerMethod", ProcessTriggerMethod.ToString)
                .SetParameter("SyncLog", String.Join(vbCrLf, ProcessLog.Skip(intLogStart)))
                ' The command runs inside the Try, so a failure here replaces ProcessLog before
                ' DownloadMember reads its starting count.
                .ExecuteNonQueryCommand(sErrMsgList)
            End With

        Catch ex As Exception
            sErrMsgList.Add(ex.ToString)
            ProcessLog = sErrMsgList
        End Try
    End Sub

    ''' <summary>
    ''' Last step. If an earlier log write failed, ProcessLog here is that replacement list, and
    ''' intLogStart counts from it.
    ''' </summary>
    Private Sub DownloadMember()
        Dim ProcessStartTime As Date = Now
        Dim Sync As New SyncMember(ProcessIsDownloadAll)
        Dim intLogStart As Integer = ProcessLog.Count
        ' Every earlier step has returned by now, so any exception here ends StartProcess after
        ' all lookup rows have been written.
        Sync.SynchronizeData(pbarMaster, ProcessLog)

        'Write ProcessLog
        Dim sErrMsgList As New SmartAccErrMsgList
        Try
            Dim smd As SmartCommand = New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
            With smd
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance().AcClientSocketID)
                ' This step logs under Member, the same ID the control itself carries.
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.Member.ToString)
                .SetParameter("SyncDate", Today)
                .SetParameter("SyncStartTime", ProcessStartTime)
                .SetParameter("SyncEndTime", Now)
                If ProcessLog.Count = intLogStart Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString)
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString)
                End If
                .SetParameter("SyncTriggerMethod", ProcessTriggerMethod.ToString)
                .SetParameter("SyncLog", String.Join(vbCrLf, ProcessLog.Skip(intLogStart)))
                .ExecuteNonQueryCommand(sErrMsgList)
            End With

        Catch ex As Exception
            sErrMsgList.Add(ex.ToString)
            ' Nothing later in this class reads ProcessLog, so the list assigned here is what the
            ' property holds when the run ends.
            ProcessLog = sErrMsgList
        End Try
    End Sub

End Class
