''' <summary>
''' Prepares the updater tables and scripts on every load, then resets the client instance and loads
''' settings for seven sync controls. Two buttons make groups of those controls run at once: each
''' sets its next run time to now with the download-all flag cleared, then shows the sync process
''' tab. The update group also switches its trigger to manual when its auto-run box is checked.
''' IsFormOpened is True from Shown until FormClosed.
''' </summary>
Public Class sql40040DownloadUpload

    Public IsFormOpened As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub cli40040DownloadUpload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' These four updater steps run in this order on every load, even in design mode, because
        ' only the synchronize setup below is guarded.
        SmartUpdaterInfo.CreateSmartUpdaterTableToDB()
        SmartUpdaterInfo.RegisterScript()
        SmartUpdaterInfo.RunUpdateScript()
        SmartUpdaterInfo.UpdateSmartSQLIntegration()

        ' Skipped in the designer, so the client is not reset and no control loads settings there.
        If Not Me.DesignMode Then
            InitSynchronize()
        End If


    End Sub

    Private Sub InitSynchronize()
        'Set The Integration Info

        System.Windows.Forms.Application.DoEvents()

        ' The client instance is reset before any control loads its settings.
        Call SmartSQLClient.ReInitInstance()

        Call myCli90070SyncStock.LoadSetting()
        Call myCli90110SyncMember.LoadSetting()
        Call mySql90010SyncConfirmSales.LoadSetting()
        Call mySql90020SyncMemberPoint.LoadSetting()
        Call mySql90030SyncPOSUser.LoadSetting()
        Call mySql90040SyncDepositSales.LoadSetting()
        Call mySql90050SyncStockImage.LoadSetting()


    End Sub

   

    ''' <summary>
    ''' Unlike ProcessAllUpdatesNow, this leaves each control's trigger method unchanged and leaves
    ''' out the stock image control.
    ''' </summary>
    Private Sub ProcessAllUploadsNow()

        With mySql90010SyncConfirmSales
            .ProcessIsDownloadAll = False
            .ProcessNextRunTime = Now
        End With

        With mySql90020SyncMemberPoint
            .ProcessIsDownloadAll = False
            .ProcessNextRunTime = Now
        End With

        With mySql90030SyncPOSUser
            .ProcessIsDownloadAll = False
            .ProcessNextRunTime = Now
        End With

        With mySql90040SyncDepositSales
            .ProcessIsDownloadAll = False
            .ProcessNextRunTime = Now
        End With

    End Sub
    Private Sub ProcessAllUpdatesNow()

        With myCli90070SyncStock
            .ProcessIsDownloadAll = False
            .ProcessNextRunTime = Now
            ' The trigger becomes manual only when auto-run is checked; otherwise the existing
            ' trigger is kept.
            If myCli90070SyncStock.chkSyncAutoRunEnabled.Checked = True Then
                .ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Manual

            End If
        End With

        With myCli90110SyncMember
            .ProcessIsDownloadAll = False
            .ProcessNextRunTime = Now
            If myCli90110SyncMember.chkSyncAutoRunEnabled.Checked = True Then
                .ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Manual
            End If
        End With

        With mySql90050SyncStockImage
            .ProcessIsDownloadAll = False
            .ProcessNextRunTime = Now
            If mySql90050SyncStockImage.chkSyncAutoRunEnabled.Checked = True Then
                .ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Manual
            End If
        End With

    End Sub


    Private Sub btnProcessAllUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessAllUpdates.Click
        Call ProcessAllUpdatesNow()

        xtabMain.SelectedTabPage = xtpSyncProcess
    End Sub

    Private Sub btnProcessAllUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessAllUpload.Click
        ProcessAllUploadsNow()

        xtabMain.SelectedTabPage = xtpSyncProcess
    End Sub

    Private Sub sql40040DownloadUpload_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Set in Shown and cleared here, so it is False before the form first appears and after it
        ' closes.
        IsFormOpened = False

    End Sub

    Private Sub sql40040DownloadUpload_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        IsFormOpened = True
    End Sub
End Class
