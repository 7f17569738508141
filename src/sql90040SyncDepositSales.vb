' Runs the deposit-sales sync: the constructor sets the sync ID from the DepositSales enum value,
' and StartProcess passes the download-all flag, progress bar and log to a new SyncDepositSales.
#Region " Imports "

Imports SmartAccLibrary

#End Region

Public Class sql90040SyncDepositSales

#Region " Constructors "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        AcClientSocketSyncID = SmartSyncControl.AcClientSocketSyncIDEnum.DepositSales.ToString

    End Sub

#End Region

#Region " Protected Overrides Functions "

    Protected Overrides Sub StartProcess()

        ' Processes pending window messages before the synchronous sync call starts.
        Application.DoEvents()

        With New SyncDepositSales(Me.ProcessIsDownloadAll)
            .SynchronizeData(pbarMaster, Me.ProcessLog)
        End With

    End Sub

#End Region

#Region " Events Handler Control "

    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        Me.DoUploadNow()
    End Sub

#End Region

End Class
