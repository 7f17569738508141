''' <summary>
''' Drives the main form as a user would, mainly through the Download &amp; Upload button, and
''' checks what the login leaves on screen: the connection message, the MDI sync screen, the company
''' ID and the unsynced-counter label. Tests that change shared data, such as the POS version, the
''' client socket ID, the counter lists or a panel's auto-run setting, put it back in a Finally
''' block so the tests that follow see the usual setup. The last tests cover the per-panel auto-run
''' setting and hiding the form to the tray.
''' </summary>
<Collection("stand-ins")>
Public Class LoginTests

    ''' <summary>Clicks Download &amp; Upload on the main form, as the user does, with Auto Minimize to Tray off so that
    ''' the form stays shown, and closes the form afterwards.</summary>
    Private Shared Sub DownloadAndUpload(ByVal check As Action(Of sql00000))
        Dim main As sql00000 = SmartIMSSQLClientSocket.My.MyProject.Forms.sql00000
        Try
            main.Show()
            main.chkMinimize.EditValue = False
            StandIns.Click(main.biDownloadUpload)
            check(main)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DownloadAndUploadLogsInOpensTheSyncScreenAndFillsTheCompanyID()
        ' Blanking the stored company ID first means the two HQ assertions can pass only if this
        ' login wrote it.
        SmartClientEmbeddedDB.Instance.SaveProperty(New Dictionary(Of String, String) From {{"AcCompanyID", ""}})
        DownloadAndUpload(Sub(main)
                              ' The label's text is passed as the failure message, so an
                              ' unexpected connection error shows up in the test output.
                              Assert.False(main.lblConnectStatus.Visible, main.lblConnectStatus.Text)
                              Assert.Contains(SmartIMSSQLClientSocket.My.MyProject.Forms.sql40040DownloadUpload, main.MdiChildren)
                              Assert.Equal("HQ", main.txtAcCompanyID.Text)
                              Assert.Equal("HQ", SmartClientEmbeddedDB.Instance.AcCompanyID)
                          End Sub)
    End Sub

    <Fact>
    Public Sub AnOldPOSVersionStopsTheLoginWithItsMessage()
        Dim errs As New SmartAccErrMsgList
        ' The POS version is set older than the one restored in Finally, and the login is expected
        ' to reject it.
        Call New SmartSQLClientCommand("Update SmartSQLSysParam Set SmartSQLVersion='2012.4 Build 09'").ExecuteNonQueryCommand(errs)
        Try
            DownloadAndUpload(Sub(main)
                                  Assert.True(main.lblConnectStatus.Visible)
                                  Assert.StartsWith("SmartBizSQL version is not compatible", main.lblConnectStatus.Text)
                                  Assert.Empty(main.MdiChildren)
                              End Sub)
        Finally
            Call New SmartSQLClientCommand("Update SmartSQLSysParam Set SmartSQLVersion='2013.2 Build 0004'").ExecuteNonQueryCommand(errs)
        End Try
        ' Both updates share one error list, checked only after the restore has run.
        Assert.Empty(errs)
    End Sub

    <Fact>
    Public Sub ACompanyWithoutSettingsLogsOutWithItsMessage()
        StandIns.Login()
        ' A socket row for company NOSET, which has no company settings, together with the local
        ' store pointing at it, makes the login fail after the session has been opened.
        StandIns.Run(New SmartCommand("Insert Into AcClientSocketSQL (AcClientSocketSQLID, AcCompanyID) Values ('SOCKET-NOSET', 'NOSET')"))
        SmartClientEmbeddedDB.Instance.SaveProperty(New Dictionary(Of String, String) From {{"AcClientSocketID", "SOCKET-NOSET"}})
        Try
            DownloadAndUpload(Sub(main)
                                  Assert.StartsWith("Unable to retrieve Company System Setting", main.lblConnectStatus.Text)
                                  Assert.Empty(main.MdiChildren)
                              End Sub)
            Dim errs As New SmartAccErrMsgList
            ' The session error shows the failed setup also logged the user out.
            Call New SmartCommand("Select 1 as rCount From AcSystem").ExecuteDataTable(errs)
            Assert.Contains("Session could not be found", errs.Text)
        Finally
            SmartClientEmbeddedDB.Instance.SaveProperty(New Dictionary(Of String, String) From {{"AcClientSocketID", "SOCKET01"}})
        End Try
    End Sub

    <Fact>
    Public Sub TheDashboardCountsThePOSCountersThatTheServerDoesNotHold()
        Dim errs As New SmartAccErrMsgList
        ' The POS counter codes are saved so that Finally can put them back after the test
        ' replaces them with K01 to K03.
        Dim saved As DataTable = New SmartSQLClientCommand("Select Code From AcStkCt").ExecuteDataTable(errs)
        Call New SmartSQLClientCommand("Delete From AcStkCt").ExecuteNonQueryCommand(errs)
        Call New SmartSQLClientCommand("Insert Into AcStkCt (Code) Values ('K01'), ('K02'), ('K03')").ExecuteNonQueryCommand(errs)
        StandIns.Login()
        ' Only K03 is registered as synced for SOCKET01, so 3 - 1 = 2 counters remain, which the
        ' label reports, and the tooltip names K02 but not K03.
        StandIns.Run(New SmartCommand("Insert Into AcClientSocketSQLCounter (AcClientSocketSQLID, AcCompanyID, AcLocationID, IsSync) Values ('SOCKET01', 'HQ', 'K03', 'Y')"))
        Try
            DownloadAndUpload(Sub(main)
                                  Assert.True(main.lblCheckSQLCounter.Visible)
                                  Assert.Equal("2 counter not sync to i-Center.", main.lblCheckSQLCounter.Text)
                                  Assert.Contains("K02", main.lblCheckSQLCounter.ToolTip)
                                  Assert.DoesNotContain("K03", main.lblCheckSQLCounter.ToolTip)
                              End Sub)
        Finally
            StandIns.Login()
            StandIns.Run(New SmartCommand("Delete From AcClientSocketSQLCounter Where AcClientSocketSQLID='SOCKET01' And AcLocationID='K03'"))
            Call New SmartSQLClientCommand("Delete From AcStkCt Where Code In ('K01', 'K02', 'K03')").ExecuteNonQueryCommand(errs)
            For Each row As DataRow In saved.Rows
                Dim restore As New SmartSQLClientCommand("Insert Into AcStkCt (Code) Values (@Code#s)")
                restore.SetParameter("Code", row("Code"))
                restore.ExecuteNonQueryCommand(errs)
            Next
        End Try
        Assert.Empty(errs)
    End Sub

    <Fact>
    Public Sub APanelsAutoRunSettingIsSavedForItsOwnSyncIDOnly()
        StandIns.Login()
        Using stock As New cli90070SyncStock
            ' The minutes are entered before the checkbox is clicked, and this panel is disposed
            ' before the new panels read the setting back.
            stock.txtSyncAutoRunInMinute.EditValue = 15D
            StandIns.Click(stock.chkSyncAutoRunEnabled)
        End Using
        Try
            Using stock As New cli90070SyncStock, member As New cli90110SyncMember
                stock.LoadSetting()
                member.LoadSetting()
                Assert.True(stock.chkSyncAutoRunEnabled.Checked)
                Assert.Equal(15, stock.ProcessAutoRunInMinute)
                Assert.False(member.chkSyncAutoRunEnabled.Checked)
                ' The Member panel keeps its own row and so still shows disabled and 60 minutes.
                Assert.Equal(60, member.ProcessAutoRunInMinute)
            End Using
        Finally
            ' Only the Stock row is reset, to N and 60, the same values the Member panel showed.
            StandIns.Run(New SmartCommand("Update AcClientSocketSQLSyncAs Set SyncAutoRunEnabled='N', SyncAutoRunInMinute=60 Where AcClientSocketSQLID='SOCKET01' And AcClientSocketSQLSyncID='Stock'"))
        End Try
    End Sub

    <Fact>
    Public Sub CloseHidesTheMainFormToTheTrayAndShowBringsItBack()
        Dim main As sql00000 = SmartIMSSQLClientSocket.My.MyProject.Forms.sql00000
        Try
            main.Show()
            ' The Close button only hides the form and shows the tray icon; the tray menu items
            ' then show and hide it again.
            StandIns.Click(main.biClose)
            Assert.False(main.Visible)
            Assert.True(main.nfiMain.Visible)
            main.ShowToolStripMenuItem.PerformClick()
            Assert.True(main.Visible)
            main.MinimizeToTrayToolStripMenuItem.PerformClick()
            Assert.False(main.Visible)
        Finally
            main.Close()
        End Try
    End Sub

End Class
