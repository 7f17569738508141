Imports SmartAccLibrary

Public Class sql90030SyncAcPersonal
    ''' <summary>
    ''' The sync ID is the enum member name as text, "POSUser".
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AcClientSocketSyncID = SmartSyncControl.AcClientSocketSyncIDEnum.POSUser.ToString()
    End Sub
    Protected Overrides Sub StartProcess()
        ' Lets pending window messages run so the control can repaint before the blocking sync
        ' starts.
        Application.DoEvents()
        Dim so As New SyncPOSUser(ProcessIsDownloadAll)
        so.SynchronizeData(pbarMaster, ProcessLog)
    End Sub

    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        Me.DoUploadNow()
    End Sub
End Class
