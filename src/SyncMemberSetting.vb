''' <summary>
''' Copies the member point settings (whether points are collected, the point method, the rate and
''' the amount) from a server procedure into the local database. The constructor stores whether a
''' full download is wanted. SynchronizeData sends that choice, the inherited client socket ID and
''' the last member-setting sync date to the server query. Each returned row is turned into a
''' generated add-or-update script and run on its own, so an exception on one row is logged to the
''' caller's list and the loop goes on.
''' </summary>
Public Class SyncMemberSetting
    Inherits SmartSync

    Sub New(ByVal DownloadAll As Boolean)
        ' SynchronizeData reads this flag later to choose between a full request and an
        ' update-only request.
        IsFreshDownloadAll = DownloadAll
    End Sub

    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)

        Dim SQLClientCmd As New SmartSQLClientCommand("Exec pfICenterSyncAcDefAccMemberSettingSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        SQLClientCmd.SetParameter("AcClientSocketID", AcClientSocketID)
        SQLClientCmd.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.MemberSetting))

        ' A fresh download sends "N" for IsUpdateOnly and any other case sends "Y". The last sync
        ' date is passed either way.
        If IsFreshDownloadAll = True Then
            SQLClientCmd.SetParameter("IsUpdateOnly", "N")
        Else
            SQLClientCmd.SetParameter("IsUpdateOnly", "Y")
        End If

        dtServerData = SQLClientCmd.ExecuteDataTable(eRscMaster)

        pbarMaster.Position = 0
        ' The bar is sized to the number of returned rows and advances by one per row.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count

        For Each dr As DataRow In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            ' Lets the form stay responsive while the loop runs on the calling thread.
            Application.DoEvents()

            '-- Generate Script for SmartSQL3
            Dim sSQLScript As New System.Text.StringBuilder()
            Dim SQLCmd As New SmartCommand("Exec pfSyncSQLAcMemberSettingAddNewUpdateExists @PointCollectionEnabled#s, @PointMethod#s, @PointRate#n, @PointAmount#n ")
            With SQLCmd
                ' Server column names differ from the local parameters: AllowPoint feeds
                ' PointCollectionEnabled and Points feeds PointRate. All four values are passed as
                ' text.
                .SetParameter("PointCollectionEnabled", dr("AllowPoint").ToString)
                .SetParameter("PointMethod", dr("PointMethod").ToString)
                .SetParameter("PointRate", dr("Points").ToString)
                .SetParameter("PointAmount", dr("PointAmount").ToString)
            End With
            sSQLScript.AppendLine(SQLCmd.GenerateScript(SQLCmd.SQL))

            Dim eMsg As New SmartAccErrMsgList

            Try
                Dim SQLCommand As New SmartCommand(sSQLScript.ToString)
                SQLCommand.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                ' The exception text is added to the caller's list through a local list's Text,
                ' and the loop continues with the next row.
                eMsg.Add(ex.ToString)
                eRscMaster.Add(eMsg.Text)
            End Try
        Next

    End Sub

End Class
