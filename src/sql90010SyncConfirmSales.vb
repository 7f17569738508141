Public Class sql90010SyncConfirmSales

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AcClientSocketSyncID = SmartSyncControl.AcClientSocketSyncIDEnum.ConfirmSales.ToString
    End Sub
    Protected Overrides Sub StartProcess()

        ' Handles pending window messages so the panel repaints before the synchronous sync below
        ' blocks the UI thread.
        Application.DoEvents()
        '----------------------
        ' 1.	Sync Conformed Sales
        '----------------------

        Call New SyncCashSales(Me.ProcessIsDownloadAll).SynchronizeData(Me.pbarMaster, Me.ProcessLog)

    End Sub

    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click

        DoUploadNow()

    End Sub
End Class
