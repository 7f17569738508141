' Copies location records: a stored procedure run through SmartSQLClientCommand returns rows into
' dtServerData, and each row is remapped and written by a second stored procedure. That second
' call runs as a generated script through SmartCommand. The constructor's flag fixes the
' IsUpdateOnly value that is sent. The supplied bar tracks progress, and failures go to the
' caller's error list without stopping the loop.
#Region "Imports"
Imports System.Text
Imports DevExpress.XtraEditors
Imports SmartAccLibrary
#End Region

Public Class SyncLocation
    Inherits SmartSync

    Sub New(ByVal DownloadAll As Boolean)
        MyBase.New()
        IsFreshDownloadAll = DownloadAll
    End Sub

    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        Dim reader As New SmartSQLClientCommand("Exec pfICenterSyncAcStkCtSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        reader.SetParameter("AcClientSocketID", AcClientSocketID)
        reader.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Location))
        ' A fresh download sends IsUpdateOnly "N"; any other run sends "Y".
        If IsFreshDownloadAll Then
            reader.SetParameter("IsUpdateOnly", "N")
        Else
            reader.SetParameter("IsUpdateOnly", "Y")
        End If
        dtServerData = reader.ExecuteDataTable(eRscMaster)

        'Start Upload
        pbarMaster.Position = 0
        ' Maximum equals the row count and Position rises before each row, so the bar is full
        ' after the last one; DoEvents lets the form repaint meanwhile.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        For Each row As DataRow In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            Application.DoEvents()
            'SQL Command
            Dim SQL As New StringBuilder

            ' Columns are renamed for the target (Code to AcLocationID, Tel1 to Phone1), the
            ' company comes from GetCompanyID rather than the row, and Stamp is always 0.
            Dim syncCmd As New SmartCommand("Exec pfSyncSQLAcLocationAddNewUpdateExists @AcLocationID#s, @AcCompanyID#s, @AcLocationDesc#s, @Address1#s, @Address2#s, @Address3#s, @Address4#s, @Phone1#s, @Phone2#s, @Fax#s, @Contact1#s, @Contact2#s, @Attention#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n, @AcClientSocketSQLID#s")
            With syncCmd
                .SetParameter("AcLocationID", row.Item("Code").ToString)
                .SetParameter("AcCompanyID", GetCompanyID)
                .SetParameter("AcLocationDesc", row.Item("Description").ToString)
                .SetParameter("Address1", row.Item("Address1").ToString)
                .SetParameter("Address2", row.Item("Address2").ToString)
                .SetParameter("Address3", row.Item("Address3").ToString)
                .SetParameter("Address4", row.Item("Address4").ToString)
                .SetParameter("Phone1", row.Item("Tel1").ToString)
                .SetParameter("Phone2", row.Item("Tel2").ToString)
                .SetParameter("Fax", row.Item("Fax").ToString)
                .SetParameter("Contact1", row.Item("Contact1").ToString)
                .SetParameter("Contact2", row.Item("Contact2").ToString)
                .SetParameter("Attention", row.Item("Attention").ToString)
                .SetParameter("CreateBy", row.Item("CreateBy").ToString)
                .SetParameter("CreateDate", row.Item("CreateDate").ToString)
                .SetParameter("EditBy", row.Item("EditBy").ToString)
                .SetParameter("EditDate", row.Item("EditDate").ToString)
                .SetParameter("Stamp", 0)
                .SetParameter("AcClientSocketSQLID", AcClientSocketID)
            End With
            ' GenerateScript turns the parameterised call into script text, which runs below as a
            ' new SmartCommand.
            SQL.AppendLine(syncCmd.GenerateScript(syncCmd.SQL))

            Dim eRscTranMaster As New SmartAccErrMsgList
            ' An exception is wrapped in its own list and appended to eRscMaster as text, so the
            ' next row is still processed.
            Try
                Dim commandMaster As New SmartCommand(SQL.ToString)
                commandMaster.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                eRscTranMaster.Add(ex.ToString)
                eRscMaster.Add(eRscTranMaster.Text)
            End Try
        Next
    End Sub
End Class
