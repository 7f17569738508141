' Pulls member income codes changed since the last MemberIncome sync through a
' SmartSQLClientCommand procedure into the inherited dtServerData field, then saves each row
' through a SmartCommand add-or-update procedure. The constructor's flag only chooses the
' IsUpdateOnly value, while a progress bar tracks the rows and failures go to eRscMaster.
Imports DevExpress.XtraEditors


Public Class SyncMemberIncome
    Inherits SmartSync


    Public Sub New(ByVal DownloadAll As Boolean)
        Me.IsFreshDownloadAll = DownloadAll
    End Sub
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        Dim scmd As New SmartSQLClientCommand("Exec pfICenterSyncAcIncomeSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        scmd.SetParameter("AcClientSocketID", Me.AcClientSocketID)
        scmd.SetParameter("LastSyncDate", Me.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.MemberIncome))
        ' The flag turns into "N" for New(True) and "Y" for New(False); the last-sync date goes
        ' with it in both cases.
        If Me.IsFreshDownloadAll = True Then
            scmd.SetParameter("IsUpdateOnly", "N")
        Else
            scmd.SetParameter("IsUpdateOnly", "Y")
        End If

        Me.dtServerData = scmd.ExecuteDataTable(eRscMaster)
        pbarMaster.Position = 0
        ' With no rows returned, Maximum is 0 and the loop body never runs.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count


        For Each dr As DataRow In dtServerData.Rows
            pbarMaster.Position += 1
            Application.DoEvents()


            'Execute Saving Procedure
            Dim msql As New Text.StringBuilder
            Dim scmdInsert As New SmartCommand("Exec pfSyncSQLAcMemberIncomeAddNewUpdateExists @AcMemberIncomeID#s, " & _
                                               "@AcMemberIncomeDesc#s, @CreateBy#s, @CreateDate#t, " & _
                                               "@EditBy#s, @EditDate#t, @Stamp#n ")
            ' Code and Description fill the income ID and description; Stamp is fixed at 0, and
            ' ToString turns a DBNull column into an empty string.
            With scmdInsert
                .SetParameter("AcMemberIncomeID", dr("Code").ToString)
                .SetParameter("AcMemberIncomeDesc", dr("Description").ToString)
                .SetParameter("CreateBy", dr("CreateBy").ToString)
                .SetParameter("CreateDate", dr("CreateDate").ToString)
                .SetParameter("EditBy", dr("EditBy").ToString)
                .SetParameter("EditDate", dr("EditDate").ToString)
                .SetParameter("Stamp", 0)

                'Execute Again
                msql.AppendLine(scmdInsert.GenerateScript(.SQL))
            End With


            ' Because msql is created per row, each script carries one statement; a thrown
            ' exception is logged with its full text and the loop goes on.
            Dim eRsc As New SmartAccErrMsgList
            Try
                'Execute Insert Statement here to SQL
                Dim scmdX As New SmartCommand(msql.ToString)
                scmdX.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                eRsc.Add(ex.ToString)
                eRscMaster.Add(eRsc.Text)
            End Try
        Next

    End Sub

End Class
