' Downloads customer groups from the central server and applies each one locally through an
' add-or-update procedure. SynchronizeData fetches the groups for this client socket using the
' last CusGroup sync date. For every row it generates a SQL script, runs it locally and collects
' any errors in eRscMaster.
Imports DevExpress.XtraEditors

Public Class SyncCusGroup
    Inherits SmartSync

    Public Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        'Call Data From Server
        Dim v_Cmd As SmartSQLClientCommand
        ' IsUpdateOnly is 'N' when the object was built with DownloadAll = True and 'Y' otherwise.
        v_Cmd = New SmartSQLClientCommand("Exec pfICenterSyncAcCardGroupSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        v_Cmd.SetParameter("AcClientSocketID", AcClientSocketID)
        v_Cmd.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.CusGroup))
        If IsFreshDownloadAll = True Then
            v_Cmd.SetParameter("IsUpdateOnly", "N")
        Else
            v_Cmd.SetParameter("IsUpdateOnly", "Y")
        End If
        dtServerData = v_Cmd.ExecuteDataTable(eRscMaster)

        Dim v_SQLBuilder As System.Text.StringBuilder
        Dim v_CmdLocal As SmartCommand
        Dim v_Row As DataRow
        Dim v_CmdAddNewOrUpdateExists As SmartCommand

        pbarMaster.Position = 0
        ' With no rows the loop is skipped and the bar stays at 0.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        For Each v_Row In dtServerData.Rows
            pbarMaster.Position += 1
            Application.DoEvents()
            v_SQLBuilder = New System.Text.StringBuilder


            ' Code and Description map to AcCusGroupID and AcCusGroupDesc, dates are passed in
            ' their string form, and Stamp is always 0. GenerateScript turns the command and its
            ' parameters into SQL text, which goes into this row's builder.
            v_CmdLocal = New SmartCommand("Exec pfSyncSQLAcCusGroupAddNewUpdateExists @AcCusGroupID#s, @AcCusGroupDesc#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")
            With v_CmdLocal
                .SetParameter("AcCusGroupID", v_Row.Item("Code").ToString)
                .SetParameter("AcCusGroupDesc", v_Row.Item("Description").ToString)
                .SetParameter("CreateBy", v_Row.Item("CreateBy").ToString)
                .SetParameter("CreateDate", v_Row.Item("CreateDate").ToString)
                .SetParameter("EditBy", v_Row.Item("EditBy").ToString)
                .SetParameter("EditDate", v_Row.Item("EditDate").ToString)
                .SetParameter("Stamp", 0)
                v_SQLBuilder.AppendLine(v_CmdLocal.GenerateScript(v_CmdLocal.SQL))
            End With

            Dim eData As SmartAccErrMsgList
            eData = New SmartAccErrMsgList
            ' Reported errors go straight into eRscMaster, while a thrown exception is wrapped in
            ' eData and its text added, so one bad row does not stop the rest.
            Try
                v_CmdAddNewOrUpdateExists = New SmartCommand(v_SQLBuilder.ToString)
                v_CmdAddNewOrUpdateExists.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                eData.Add(ex.ToString)
                eRscMaster.Add(eData.Text)
            End Try
        Next
    End Sub
End Class
