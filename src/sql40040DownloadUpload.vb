''' <summary>
''' Prepares the local database and sync controls when the form loads, and lets the user start
''' groups of sync jobs at once. On load it creates the updater table, registers and runs update
''' scripts, updates the SQL integration, then calls RefreshNewProperty. Outside the designer it
''' re-creates the SmartSQLClient instance and loads settings for eight sync controls. Two buttons
''' reschedule either four upload controls or four update controls to run now, then show the sync
''' process tab. RefreshNewProperty fills in a missing company ID in the embedded dataset file and a
''' missing local database name and connection string in the AcClientSocketSQL row.
''' </summary>
Public Class sql40040DownloadUpload

    ''' <summary>
    ''' True from the Shown event until FormClosed sets it back to False, so it reads True only
    ''' while the form is displayed.
    ''' </summary>
    Public IsFormOpened As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The updater steps run in this order and all finish before RefreshNewProperty queries
    ''' AcClientSocketSQL.
    ''' </summary>
    Private Sub cli40040DownloadUpload_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SmartUpdaterInfo.CreateSmartUpdaterTableToDB()
        SmartUpdaterInfo.RegisterScript()
        SmartUpdaterInfo.RunUpdateScript()
        SmartUpdaterInfo.UpdateSmartSQLIntegration()
        RefreshNewProperty()

        ' Sync controls are set up only at run time, so the designer never re-creates the client
        ' or loads their settings.
        If Not Me.DesignMode Then
            InitSynchronize()
        End If
    End Sub

    Private Sub InitSynchronize()

        ' Handles pending window messages, such as painting, before the client is re-created and
        ' the settings are loaded.
        Application.DoEvents()

        ' The client instance is re-created before any control loads its settings.
        SmartSQLClient.ReInitInstance()

        With myCli90070SyncStock
            .LoadSetting()
        End With

        With myCli90110SyncMember
            .LoadSetting()
        End With

        With mySql90010SyncConfirmSales
            .LoadSetting()
        End With

        With mySql90020SyncMemberPoint
            .LoadSetting()
        End With

        With mySql90030SyncPOSUser
            .LoadSetting()
        End With

        With mySql90040SyncDepositSales
            .LoadSetting()
        End With

        With mySql90050SyncStockImage
            .LoadSetting()
        End With

        With mySql90060ReSyncMemberPoint
            .LoadSetting()
        End With

    End Sub

    ''' <summary>
    ''' Setting ProcessNextRunTime to Now makes each control due at once, and its download-all flag
    ''' is cleared; the trigger method of these four controls is left unchanged.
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


    ''' <summary>
    ''' Reschedules the update group to run now; for stock, member and stock image, a checked
    ''' auto-run box also switches the trigger to Manual, while the member point resync only gets
    ''' the new time.
    ''' </summary>
    Private Sub ProcessAllUpdatesNow()
        With myCli90070SyncStock
            .ProcessIsDownloadAll = False
            .ProcessNextRunTime = Now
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


        With mySql90060ReSyncMemberPoint
            .ProcessIsDownloadAll = False
            .ProcessNextRunTime = Now
        End With


    End Sub


    Private Sub btnProcessAllUpdates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProcessAllUpdates.Click
        ProcessAllUpdatesNow()
        ' The sync process tab is brought to the front after the jobs are scheduled.
        xtabMain.SelectedTabPage = xtpSyncProcess
    End Sub


    Private Sub btnProcessAllUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProcessAllUpload.Click
        ProcessAllUploadsNow()
        xtabMain.SelectedTabPage = xtpSyncProcess
    End Sub

    Private Sub sql40040DownloadUpload_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        IsFormOpened = False

    End Sub

    Private Sub sql40040DownloadUpload_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        IsFormOpened = True

    End Sub

    Private Sub RefreshNewProperty()

        Dim myAcErrMsgList As New SmartAccErrMsgList

        ' The company ID is looked up only when the dashboard text box is empty, and only stored
        ' when a matching AcClientSocketSQL row is found.
        If sql00000.txtAcCompanyID.Text = "" Then
            Dim cmdCompanyID As New SmartCommand("Select AcCompanyID From AcClientSocketSQL Where AcClientSocketSQLID=@AcClientSocketSQLID#s")
            cmdCompanyID.SetParameter("AcClientSocketSQLID", sql00000.txtAcClientSocketID.Text)
            Dim dt As DataTable = cmdCompanyID.ExecuteDataTable(myAcErrMsgList)
            If dt.Rows.Count > 0 Then
                Dim ds As New DataSet
                Dim dcx As DataColumn
                Try
                    ' The dataset is read from the embedded database file, and the first
                    ' AcApplication row gets the company ID, adding the column first if it is
                    ' absent; the file is then written back.
                    ds.ReadXml(SmartClientEmbeddedDB.Instance.DatasetFile)
                    With ds.Tables("AcApplication")
                        If Not .Columns.Item("AcCompanyID") Is Nothing Then
                            .Rows(0).Item("AcCompanyID") = dt.Rows(0).Item(0).ToString
                        Else
                            dcx = New DataColumn("AcCompanyID", System.Type.GetType("System.String"))
                            ds.Tables("AcApplication").Columns.Add(dcx)
                            .Rows(0).Item("AcCompanyID") = dt.Rows(0).Item(0).ToString
                        End If
                    End With
                    ds.AcceptChanges()
                    ds.WriteXml(SmartClientEmbeddedDB.Instance.DatasetFile)
                    ' The embedded database properties and the dashboard are refreshed after the
                    ' write, so they read the new company ID.
                    SmartClientEmbeddedDB.Instance.RefreshProperty()
                    sql00000.RefreshConnectionDashBoard()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Finally
                    ds.Dispose()
                End Try
            End If
        End If

        ' Runs whether or not the company ID branch ran.
        Dim myCommand As New SmartCommand("Select LocalDatabaseName From AcClientSocketSQL Where AcClientSocketSQLID=@AcClientSocketSQLID#s")
        myCommand.SetParameter("AcClientSocketSQLID", sql00000.txtAcClientSocketID.Text)
        Dim myDataTable As DataTable = myCommand.ExecuteDataTable(myAcErrMsgList)

        ' Only an empty stored name is filled. For example, a row with LocalDatabaseName "" gets
        ' the embedded POS database name and connection string, while a row that already has a
        ' name is left unchanged.
        If myDataTable.Rows.Count > 0 AndAlso myDataTable.Rows(0).Item(0).ToString = String.Empty Then
            Dim cmd As New SmartCommand("Update AcClientSocketSQL Set LocalDatabaseName=@LocalDatabaseName#s,LocalConnectionString=@LocalConnectionString#s Where AcClientSocketSQLID=@AcClientSocketSQLID#s")
            cmd.SetParameter("LocalDatabaseName", SmartClientEmbeddedDB.Instance.POSDatabaseName)
            cmd.SetParameter("LocalConnectionString", SmartClientEmbeddedDB.Instance.POSDatabaseConnectionString)
            cmd.SetParameter("AcClientSocketSQLID", sql00000.txtAcClientSocketID.Text)
            cmd.ExecuteNonQueryCommand(myAcErrMsgList)
        End If
    End Sub

End Class
