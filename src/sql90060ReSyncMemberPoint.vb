''' <summary>
''' The ReSync Member Point panel: brings the i-Center member point balances into line with the POS
''' (ReSyncMemberPoint).
''' </summary>
Public Class sql90060ReSyncMemberPoint

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.AcClientSocketSyncID = SmartSyncControl.AcClientSocketSyncIDEnum.ReSyncMemberPoint.ToString
    End Sub
    Protected Overrides Sub StartProcess()
        Application.DoEvents()
        Dim clsSyn As New ReSyncMemberPoint(Me.ProcessIsDownloadAll)
        clsSyn.SynchronizeData(pbarMaster, ProcessLog)
    End Sub
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Me.DoUpdateNow()
    End Sub

End Class
