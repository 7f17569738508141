' Edits the automatic sync settings of one sync entry, whose ID is held in
' AcClientSocketSQLSyncID, and turns those edits into SQL script text. LoadSetting fills the
' controls and the time grid from the shared SmartSyncSetting tables, so the ID must be set before
' it runs. GenerateUpdateScript then reads the same controls and grid back out. The fixed-time
' check box switches the form between a list of fixed times and a repeat interval in minutes.
Imports DevExpress.XtraEditors
Imports System.Text

Public Class SmartSyncSettingBase

    Private FAcClientSocketSQLSyncID As String

    Public Property AcClientSocketSQLSyncID() As String
        Get
            Return FAcClientSocketSQLSyncID
        End Get
        Set(ByVal value As String)
            FAcClientSocketSQLSyncID = value
        End Set
    End Property

    Private Sub chkSyncIsUseFixedTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSyncIsUseFixedTime.CheckedChanged
        ' The grid and the minutes box are never enabled together; an indeterminate state leaves
        ' every control as it was.
        If chkSyncIsUseFixedTime.CheckState = CheckState.Checked Then
            grdTime.Enabled = True
            lblEvery.Enabled = False
            txtSyncMinutes.Enabled = False
            lblMinutes.Enabled = False
        ElseIf chkSyncIsUseFixedTime.CheckState = CheckState.Unchecked Then
            grdTime.Enabled = False
            lblEvery.Enabled = True
            txtSyncMinutes.Enabled = True
            lblMinutes.Enabled = True
        End If

    End Sub

    Public Sub LoadSetting()

        ' If several rows match the ID, each pass overwrites the controls, so the last matching
        ' row's values stay.
        Dim drSS = SmartSyncSetting.SyncSetting.Select("AcClientSocketSQLSyncID='" & AcClientSocketSQLSyncID & "'")
        If drSS.Length > 0 Then
            For Each SS As DataRow In drSS
                chkSyncAutoRunEnabled.EditValue = SS("SyncAutoRunEnabled").ToString
                If SS("SyncIsUseFixedTime").ToString = "Y" Then
                    chkSyncIsUseFixedTime.EditValue = "Y"
                Else
                    chkSyncIsUseFixedTime.EditValue = "N"
                End If
                txtSyncMinutes.EditValue = SS("SyncAutoRunInMinute").ToString
            Next
        End If

        Using DV As New DataView(SmartSyncSetting.TimeSetting)
            DV.RowFilter = "AcClientSocketSQLSyncID='" & AcClientSocketSQLSyncID & "'"
            ' ToTable hands the grid a separate copy, so grid edits do not change
            ' SmartSyncSetting.TimeSetting until the script is run.
            grdTime.DataSource = DV.ToTable
        End Using

    End Sub

    Public Function GenerateUpdateScript() As String
        Dim sb As New StringBuilder
        ' The update statement comes first, followed by one insert for each time row.
        Dim acS As New SmartCommand("Update AcClientSocketSQLSyncAs Set SyncAutoRunInMinute=@SyncAutoRunInMinute#s, SyncAutoRunEnabled=@SyncAutoRunEnabled#s, SyncIsUseFixedTime=@SyncIsUseFixedTime#s Where AcClientSocketSQLID=@AcClientSocketSQLID#s And AcClientSocketSQLSyncID=@AcClientSocketSQLSyncID#s")

        acS.SetParameter("SyncAutoRunInMinute", txtSyncMinutes.EditValue.ToString)
        acS.SetParameter("SyncAutoRunEnabled", chkSyncAutoRunEnabled.EditValue.ToString)
        acS.SetParameter("SyncIsUseFixedTime", chkSyncIsUseFixedTime.EditValue.ToString)
        acS.SetParameter("AcClientSocketSQLID", SmartSyncSetting.AcClientSocketSQLID)
        acS.SetParameter("AcClientSocketSQLSyncID", AcClientSocketSQLSyncID)
        sb.AppendLine(acS.GenerateScript(acS.SQL))


        Dim dt As DataTable = CType(grdTime.DataSource, DataTable)
        ' The same command object is reused for each row; its SQL and parameters are set again
        ' before each script is generated.
        For Each dr As DataRow In dt.Rows
            ' Deleted rows are skipped, so fields are read only from rows still in the grid.
            If dr.RowState <> DataRowState.Deleted Then
                acS.SQL = "Insert Into AcClientSocketSQLSyncFixedTime(AcClientSocketSQLSyncFixedTimeID,AcClientSocketSQLID,AcClientSocketSQLSyncID,SyncFixedTime)Select NEWID(),@AcClientSocketSQLID#s,@AcClientSocketSQLSyncID#s,@SyncFixedTime#t"
                acS.SetParameter("AcClientSocketSQLID", SmartSyncSetting.AcClientSocketSQLID)
                acS.SetParameter("AcClientSocketSQLSyncID", AcClientSocketSQLSyncID)
                acS.SetParameter("SyncFixedTime", dr("SyncFixedTime").ToString)
                sb.AppendLine(acS.GenerateScript(acS.SQL))
            End If

        Next

        Return sb.ToString
    End Function

    Private Sub gvTime_InitNewRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gvTime.InitNewRow
        ' A new row's time cell starts with 1 January 1899 rather than being empty.
        Me.gvTime.SetRowCellValue(e.RowHandle, "SyncFixedTime", New Date(1899, 1, 1))
    End Sub

End Class
