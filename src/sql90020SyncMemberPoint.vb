Imports SmartAccLibrary.cls
Imports SmartErrorLibrary.cls
Imports SmartIMSSQLClientSocket.SmartEnums
Imports SmartAccLibrary.SmartUtil
Imports SmartSolutionController
Public Class sql90020SyncMemberPoint

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.AcClientSocketSyncID = SmartSyncControl.AcClientSocketSyncIDEnum.MemberPoint.ToString
    End Sub
    Protected Overrides Sub StartProcess()
        ' Lets pending window messages run before the member point sync starts.
        Application.DoEvents()
        Dim clsSyn As New SyncMemberPoint(Me.ProcessIsDownloadAll)
        ' Progress and log output go to this panel's bar and log.
        clsSyn.SynchronizeData(pbarMaster, ProcessLog)
    End Sub
    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        Me.DoUploadNow()
    End Sub

End Class
