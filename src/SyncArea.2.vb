' Downloads area records from the server through a stored procedure and upserts each row into the
' local database. Row by row it advances a progress bar and collects errors in the caller's list.
' IsFreshDownloadAll decides whether the server is asked for every row or only for changes since
' the last Area sync.
Imports DevExpress.XtraEditors
Imports System.Text
Imports SmartAccLibrary

Public Class SyncArea
    Inherits SmartSync

    ''' <summary>
    ''' True sends IsUpdateOnly = "N", asking for every row, and False sends "Y", asking only for
    ''' updates.
    ''' </summary>
    Public Sub New(ByVal DownloadAll As Boolean)
        Me.IsFreshDownloadAll = DownloadAll
    End Sub


    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, _
                               ByRef eRscMaster As SmartAccErrMsgList)

        'Sync Acarea
        Dim ConsoleObj As New SmartSQLClientCommand("Exec pfICenterSyncAcAreaSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        Dim dtrSQLData As DataRow
        ConsoleObj.SetParameter("AcClientSocketID", Me.AcClientSocketID)
        ' The date comes from the base class, which returns 99 years ago when none has been stored
        ' yet.
        ConsoleObj.SetParameter("LastSyncDate", Me.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Area))
        If Me.IsFreshDownloadAll Then
            ConsoleObj.SetParameter("IsUpdateOnly", "N")
        Else
            ConsoleObj.SetParameter("IsUpdateOnly", "Y")
        End If

        ' Errors from the server call go into eRscMaster, and the loop then works on whatever
        ' table comes back.
        Me.dtServerData = ConsoleObj.ExecuteDataTable(eRscMaster)
        'Loop Every Row To Update Lacal DB
        pbarMaster.Position = 0
        ' Setting Maximum to the row count means the bar is full after the last row, and with no
        ' rows the loop never runs.
        pbarMaster.Properties.Maximum = Me.dtServerData.Rows.Count
        For Each dtrSQLData In Me.dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            ' DoEvents lets the progress bar repaint and the UI respond between rows.
            Application.DoEvents()
            ' A fresh builder is made for each row, so the script holds only that row's statement.
            Dim strScript As New StringBuilder
            With New SmartCommand("Exec pfSyncSQLAcAreaAddNewUpdateExists @AcAreaID#s, @AcAreaDesc#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")
                .SetParameter("AcAreaID", dtrSQLData.Item("Code").ToString)
                .SetParameter("AcAreaDesc", dtrSQLData.Item("Description").ToString)
                .SetParameter("CreateBy", dtrSQLData.Item("CreateBy").ToString)
                ' The dates are sent as their ToString text into @t parameters, so the way they
                ' parse depends on the text format produced.
                .SetParameter("CreateDate", dtrSQLData.Item("CreateDate").ToString)
                .SetParameter("EditBy", dtrSQLData.Item("EditBy").ToString)
                .SetParameter("EditDate", dtrSQLData.Item("EditDate").ToString)
                ' Stamp is always sent as 0.
                .SetParameter("Stamp", 0)
                strScript.AppendLine(.GenerateScript(.SQL))

                '14012304 When excute script error, ignore the record
                Dim eRscTmp As New SmartAccErrMsgList
                Try
                    Dim ConsoleObjLocal As New SmartCommand(strScript.ToString)

                    ConsoleObjLocal.ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    ' The exception is wrapped in a temporary list and its text is added to
                    ' eRscMaster, so the loop continues with the next row.
                    eRscTmp.Add(ex.ToString)
                    eRscMaster.Add(eRscTmp.Text)
                End Try

            End With
        Next

    End Sub
End Class
