''' <summary>
''' Pulls member occupation rows from a server procedure and replays each one into the local
''' database through an add-or-update procedure. The constructor stores whether to ask for every row
''' or only changed ones. SynchronizeData combines that flag with the inherited client socket ID and
''' the last occupation sync date to build the server query. Each fetched row becomes its own script
''' and runs on its own, so an exception on one row is added to the caller's error list and the loop
''' moves on to the next row.
''' </summary>
Public Class SyncMemberOccupation
    Inherits SmartSync

    Sub New(ByVal DownloadAll As Boolean)
        ' SynchronizeData reads this flag later to choose between a full request and an
        ' update-only request.
        IsFreshDownloadAll = DownloadAll
    End Sub

    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)

        Dim SQLClientCmd As New SmartSQLClientCommand("Exec pfICenterSyncAcOccupationSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        SQLClientCmd.SetParameter("AcClientSocketID", AcClientSocketID)
        SQLClientCmd.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.MemberOccupation))

        ' A fresh download sends "N" for IsUpdateOnly and every other case sends "Y". The last
        ' sync date is sent either way.
        If IsFreshDownloadAll = True Then
            SQLClientCmd.SetParameter("IsUpdateOnly", "N")
        Else
            SQLClientCmd.SetParameter("IsUpdateOnly", "Y")
        End If

        dtServerData = SQLClientCmd.ExecuteDataTable(eRscMaster)

        ' The bar is reset and sized to the row count, so it reaches its maximum on the last row.
        ' With zero rows the loop body never runs.
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count

        For Each dr As DataRow In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            ' The loop runs on the calling thread, so this lets the form repaint and handle input
            ' between rows.
            Application.DoEvents()

            '-- Generate Script for SmartSQL3
            Dim sSQLScript As New System.Text.StringBuilder()
            Dim SQLCmd As New SmartCommand("Exec pfSyncSQLAcMemberOccupationAddNewUpdateExists @AcMemberOccupationID#s, @AcMemberOccupationDesc#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")
            With SQLCmd
                .SetParameter("AcMemberOccupationID", dr("Code").ToString)
                .SetParameter("AcMemberOccupationDesc", dr("Description").ToString)
                .SetParameter("CreateBy", dr("CreateBy").ToString)
                .SetParameter("CreateDate", dr("CreateDate").ToString)
                .SetParameter("EditBy", dr("EditBy").ToString)
                .SetParameter("EditDate", dr("EditDate").ToString)
                ' Stamp is always sent as 0 and is not taken from the server row.
                .SetParameter("Stamp", 0)
            End With
            sSQLScript.AppendLine(SQLCmd.GenerateScript(SQLCmd.SQL))

            Dim eMsg As New SmartAccErrMsgList

            Try
                Dim SQLCommand As New SmartCommand(sSQLScript.ToString)
                SQLCommand.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                ' The exception text passes through a local list, and that list's Text is appended
                ' to the caller's list. Errors from earlier rows are kept and the next row is
                ' still processed.
                eMsg.Add(ex.ToString)
                eRscMaster.Add(eMsg.Text)
            End Try
        Next

    End Sub

End Class
