' Downloads area records through the server procedure pfICenterSyncAcAreaSelect and upserts each
' into the local database through pfSyncSQLAcAreaAddNewUpdateExists. The rows are kept in the base
' class's dtServerData. Each row is sent as its own generated script, so a failure on one row is
' recorded and the rest continue.
Imports System.Text
Public Class SyncArea
    Inherits SmartSync
    Public Sub New(ByVal DownloadAll As Boolean)
        MyBase.IsFreshDownloadAll = DownloadAll
    End Sub
    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        Dim cmdMaster As New SmartSQLClientCommand("Exec pfICenterSyncAcAreaSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        cmdMaster.SetParameter("AcClientSocketID", AcClientSocketID)
        cmdMaster.SetParameter("LastSyncDate", MyBase.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Area))
        ' A fresh download sends IsUpdateOnly N, otherwise Y; the last Area sync date is passed
        ' either way.
        If MyBase.IsFreshDownloadAll Then
            cmdMaster.SetParameter("IsUpdateOnly", "N")
        Else
            cmdMaster.SetParameter("IsUpdateOnly", "Y")
        End If
        MyBase.dtServerData = cmdMaster.ExecuteDataTable(eRscMaster)
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = MyBase.dtServerData.Rows.Count
        For Each rowMaster As DataRow In MyBase.dtServerData.Rows
            pbarMaster.Position += 1
            Application.DoEvents()
            ' A new builder per row keeps each batch to one statement.
            Dim sbSQL As New StringBuilder
            Dim commandMaster As New SmartCommand("Exec pfSyncSQLAcAreaAddNewUpdateExists @AcAreaID#s, @AcAreaDesc#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")
            With commandMaster
                .SetParameter("AcAreaID", rowMaster.Item("Code").ToString)
                .SetParameter("AcAreaDesc", rowMaster.Item("Description").ToString)
                .SetParameter("CreateBy", rowMaster.Item("CreateBy").ToString)
                .SetParameter("CreateDate", rowMaster.Item("CreateDate").ToString)
                .SetParameter("EditBy", rowMaster.Item("EditBy").ToString)
                .SetParameter("EditDate", rowMaster.Item("EditDate").ToString)
                .SetParameter("Stamp", 0)
                ' This command is not executed itself; its GenerateScript output is what runs
                ' below.
                sbSQL.AppendLine(commandMaster.GenerateScript(commandMaster.SQL))
            End With
            Dim eRcSub As New SmartAccErrMsgList
            Try
                Dim commandSub As New SmartCommand(sbSQL.ToString)
                commandSub.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                eRcSub.Add(ex.ToString)
                eRscMaster.Add(eRcSub.Text)
            End Try
        Next
    End Sub
End Class
