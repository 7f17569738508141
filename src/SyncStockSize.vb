' Pulls stock size records from the server with a select procedure and writes each one into the
' local database through an add-or-update procedure, running a separate script for each row.
' IsFreshDownloadAll, set by the constructor, decides whether 'N' or 'Y' is sent as IsUpdateOnly,
' and the StockSize last sync date goes with it. The progress bar counts rows, and DoEvents runs
' once per row so the form keeps responding.
Imports System.Text
Imports System.Data.SqlClient


Public Class SyncStockSize
    Inherits SmartSync
#Region "Sub New"
    ''' <summary>
    ''' Only records the download mode in the inherited flag for SynchronizeData to read.
    ''' </summary>
    Public Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll

    End Sub
#End Region
#Region "Synchronize Data"

    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAcc.SmartAccErrMsgList)
        Dim objcmd As SmartSQLClientCommand = New SmartSQLClientCommand("Exec pfICenterSyncAcSizeSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        objcmd.SetParameter("AcClientSocketID", AcClientSocketID)
        objcmd.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.StockSize))
        If IsFreshDownloadAll = True Then
            objcmd.SetParameter("IsUpdateOnly", "N") 'Update Only = Delete + Insert
        Else
            objcmd.SetParameter("IsUpdateOnly", "Y") 'Insert New Only
        End If
        ' The result goes into the inherited dtServerData; with zero rows Maximum becomes 0 and
        ' nothing is written.
        dtServerData = objcmd.ExecuteDataTable(eRscMaster)
        pbarMaster.Position = 0 : pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        For Each dr As DataRow In dtServerData.Rows
            'Update the progress bar form
            pbarMaster.Position = pbarMaster.Position + 1
            Application.DoEvents()
            Dim sb As New System.Text.StringBuilder
            Dim sqlcmd As SmartCommand
            sqlcmd = New SmartCommand("Exec pfSyncSQLAcStockSizeAddNewUpdateExists @AcStockSizeID#s, @AcStockSizeDesc#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")
            With sqlcmd
                ' Code and Description become the size ID and description; ToString turns NULLs
                ' into empty strings, and Stamp is always 0.
                .SetParameter("AcStockSizeID", dr.Item("Code").ToString)
                .SetParameter("AcStockSizeDesc", dr.Item("Description").ToString)
                .SetParameter("CreateBy", dr.Item("CreateBy").ToString)
                .SetParameter("CreateDate", dr.Item("CreateDate").ToString)
                .SetParameter("EditBy", dr.Item("EditBy").ToString)
                .SetParameter("EditDate", dr.Item("EditDate").ToString)
                .SetParameter("Stamp", 0)
                ' GenerateScript produces script text from the parameterised call, and that text
                ' is executed as a new command below.
                sb.AppendLine(sqlcmd.GenerateScript(sqlcmd.SQL))
            End With
            Dim eMsg As New SmartAcc.SmartAccErrMsgList
            Try
                Dim objexec As SmartCommand = New SmartCommand(sb.ToString)
                ' A row's exception is copied into eRscMaster instead of ending the loop, so later
                ' rows are still applied.
                objexec.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                eMsg.Add(ex.ToString)
                eRscMaster.Add(eMsg.Text)
            End Try
            sqlcmd = Nothing
        Next
    End Sub

#End Region

End Class
