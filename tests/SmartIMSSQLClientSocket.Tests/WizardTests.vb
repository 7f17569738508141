''' <summary>
''' Drives the setup wizard through its three steps and its verify button by filling its controls,
''' clicking buttons through StandIns and then checking the step result fields, the status labels
''' and the settings stored in SmartClientEmbeddedDB. Each test opens a new wizard and calls Show
''' before it touches any control. The step 2 and step 3 tests put the POS connection string and the
''' socket ID back when they finish, so later tests in the shared collection still see the settings
''' they started with. The verify test expects all three step results to read "Y".
''' </summary>
<Collection("stand-ins")>
Public Class WizardTests

    <Fact>
    Public Sub Step1SavesAWorkingLoginAndRejectsAnUnknownUser()
        Using wizard As New sql20040SetupWizard
            wizard.Show()
            wizard.txtAcServerIPHost.Text = "127.0.0.1"
            wizard.txtAcServerPort.EditValue = CDec(StandIns.ICenterPort)
            ' The database list must be fetched first, because the check and the choice of ICENTER
            ' both rely on the items this click puts in cbDatabase.
            StandIns.Click(wizard.btnRetrieveDatabaseListing)
            Assert.Contains("ICENTER", wizard.cbDatabase.Properties.Items.Cast(Of Object).Select(Function(x) x.ToString))
            wizard.cbDatabase.Text = "ICENTER"
            wizard.tbUserName.Text = "admin"
            wizard.tbPassword.Text = "Secret"
            StandIns.Click(wizard.btnSaveStep01)
            ' The stored properties are reloaded before the checks, so the asserts read what the
            ' save wrote.
            SmartClientEmbeddedDB.Instance.RefreshProperty()
            Assert.Equal("admin", SmartClientEmbeddedDB.Instance.LastUserName)
            Assert.Equal("Secret", SmartClientEmbeddedDB.Instance.LastPassword)
            Assert.Equal(StandIns.ICenterPort.ToString, SmartClientEmbeddedDB.Instance.AcServerPort)
            ' An unknown user must fail the login and leave the saved user name as "admin".
            wizard.tbUserName.Text = "NOBODY"
            StandIns.Click(wizard.btnSaveStep01)
            Assert.Contains("Login failed", wizard.lblConnectStatus.Text)
            Assert.Equal("admin", SmartClientEmbeddedDB.Instance.LastUserName)
        End Using
    End Sub

    <Fact>
    Public Sub Step2SavesAWorkingPOSConnectionAndRejectsAClosedPort()
        Using wizard As New sql20040SetupWizard
            wizard.Show()
            ' FreePort gives a port that nothing listens on, so this save must fail and leave the
            ' stored POS connection string as it was, while the status label shows more than the
            ' bare "Message:".
            wizard.cboSQLServerInstanceName.Text = "127.0.0.1," & StandIns.FreePort()
            StandIns.Click(wizard.btnSaveStep2Setting)
            Assert.NotEqual("Message:", wizard.lblConnectStatus2.Text)
            Assert.Equal(StandIns.PosConnectionString, SmartClientEmbeddedDB.Instance.POSDatabaseConnectionString)
            ' The second try uses the real SQL port with a SQL login (sa, integrated security
            ' off), which must succeed and point the saved string at the POS catalog.
            wizard.cboSQLServerInstanceName.Text = "127.0.0.1," & StandIns.SqlPort
            wizard.chkIntegratedSecurity.Checked = False
            wizard.txtUserName.Text = "sa"
            StandIns.Click(wizard.btnSaveStep2Setting)
            Assert.Equal("Y", wizard.txtStep2Result.EditValue)
            Assert.Contains("Initial Catalog=POS", SmartClientEmbeddedDB.Instance.POSDatabaseConnectionString)
            Assert.True(SmartSQLClient.Instance.CheckConnectionIsOpen())
        End Using
        ' The POS connection string is put back and the client is rebuilt, so later tests connect
        ' the way they did before.
        SmartClientEmbeddedDB.Instance.SaveProperty(New Dictionary(Of String, String) From {{"POSDatabaseConnectionString", StandIns.PosConnectionString}})
        SmartSQLClient.ReInitInstance()
    End Sub

    <Fact>
    Public Sub Step3RegistersTheSocketWithItsCountersAndShowsThemBack()
        Dim errs As New SmartAccErrMsgList
        ' Two counters are added so the location grid has W01 and W02 to show; errs gathers errors
        ' from every command in this test.
        Call New SmartSQLClientCommand("Insert Into AcStkCt (Code) Values ('W01'), ('W02')").ExecuteNonQueryCommand(errs)
        Try
            Using wizard As New sql20040SetupWizard
                wizard.Show()
                wizard.txtAcClientSocketID.Text = "SOCKET-W"
                StandIns.Click(wizard.btnRetrieveLocationFromICenter)
                Dim counters As DataTable = CType(wizard.grdLocation.DataSource, DataTable)
                ' Only W01 is marked for sync, so after the save the reopened wizard must show W01
                ' as "Y" and W02 as "N".
                counters.Select("AcLocationID='W01'")(0)("IsSync") = "Y"
                wizard.cboAcLocation.EditValue = "HQ"
                StandIns.Click(wizard.btnSaveStep3Setting)
                Assert.Equal("Y", wizard.txtStep3Result.EditValue)
            End Using
            ' A second wizard must read the saved choices back from storage, since the first
            ' wizard's grid is gone.
            Using wizard As New sql20040SetupWizard
                wizard.Show()
                StandIns.Click(wizard.btnRetrieveLocationFromICenter)
                Dim counters As DataTable = CType(wizard.grdLocation.DataSource, DataTable)
                Assert.Equal("Y", counters.Select("AcLocationID='W01'")(0)("IsSync"))
                Assert.Equal("N", counters.Select("AcLocationID='W02'")(0)("IsSync"))
            End Using
            StandIns.Login()
            Dim syncAs As New SmartCommand("Select AcClientSocketSQLSyncID From AcClientSocketSQLSyncAs Where AcClientSocketSQLID='SOCKET-W'")
            ' Registering the socket is expected to create exactly 26 sync rows for SOCKET-W.
            Assert.Equal(26, syncAs.ExecuteDataTable(errs).Rows.Count)
        Finally
            ' The cleanup runs even when an assert fails: it puts back the socket ID SOCKET01 and
            ' removes the two counters, and errs is checked only after that.
            SmartClientEmbeddedDB.Instance.SaveProperty(New Dictionary(Of String, String) From {{"AcClientSocketID", "SOCKET01"}})
            Call New SmartSQLClientCommand("Delete From AcStkCt Where Code In ('W01', 'W02')").ExecuteNonQueryCommand(errs)
        End Try
        Assert.Empty(errs)
    End Sub

    <Fact>
    Public Sub VerifyMarksTheThreeStepsDone()
        Using wizard As New sql20040SetupWizard
            wizard.Show()
            ' Verify is expected to mark all three steps done when the earlier settings are in
            ' place.
            StandIns.Click(wizard.btnVerify)
            Assert.Equal("Y", wizard.txtStep1Result.EditValue)
            Assert.Equal("Y", wizard.txtStep2Result.EditValue)
            Assert.Equal("Y", wizard.txtStep3Result.EditValue)
            Assert.Contains("All three steps are done", wizard.lblConnectStatus4.Text)
        End Using
    End Sub

End Class
