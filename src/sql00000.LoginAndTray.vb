' Runs the form's sign-in cycle and its system-tray behaviour. PerformLogin logs in with the
' stored user name, the encrypted lower-cased password and the database name. It then checks
' version compatibility, counter sync and the server-side registration rows before it opens the
' download/upload child window and hides the form to the tray. Each failure shows a message on
' lblConnectStatus, closes all child windows and, depending on the stage, resets the connection or
' signs out. A timer calls PerformLogin on every tick while bAllowSyncData is set and registration
' exists, and the update check clears that flag while it runs.
Imports SmartAccLibrary

Partial Public Class sql00000
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Login"
    ''' <summary>
    ''' The three txtTest selectors serve as status indicators: this method and the timer set index
    ''' 0 when a check passes and index 1 when it fails.
    ''' </summary>
    Private Sub PerformLogin()
        Try
            ' The label is hidden and preset to the generic failure text first, because the outer
            ' Catch only makes it visible and relies on that text.
            lblConnectStatus.Visible = False
            lblConnectStatus.Text = "Failed to connect to server. Please retry."
            RefreshConnectionDashBoard()

            Dim SmartAccSecurity As New SmartAcc.Security.SmartAccSecurity(SmartAccSecureKey.SmartTripleDesKey(), SmartAccSecureKey.SmartTripleDesIV())

            ' Login receives SmartUserInfo as its last argument. The stored password is
            ' lower-cased before it is encrypted, so its local casing never reaches the server.
            If SmartConnectionLib.Instance.SmartLoginService.Login(SmartClientEmbeddedDB.Instance().LastUserName,
                                         SmartAccSecurity.Encrypt(SmartClientEmbeddedDB.Instance().LastPassword.ToLower()),
                                         SmartClientEmbeddedDB.Instance().LastDatabaseName, SmartConnectionLib.Instance.SmartUserInfo) = True Then

                Try
                    txtTest01_iCenterConnection.SelectedIndex = 0
                    lblConnectDatabase.Visible = False
                    SmartSQLClient.Instance.GetPOSCounterDownload()
                    SmartSQLClient.Instance.GetSmartSQLSysParam()
                    ' Versions are compared as strings, character by character. For example, a
                    ' required socket version of "2013.2 Build 0005" sorts after the literal and
                    ' blocks login, while "2013.2 Build 0003" passes.
                    If "2013.2 Build 0004" < SmartUpdaterInfo.Instance.SmartSQLSocketCompatibleVersion Then
                        lblConnectStatus.Text = "Client Socket version is not compatible with SmartBizSQL. Please upgrade client socket to " + SmartUpdaterInfo.Instance.SmartSQLSocketCompatibleVersion + "."
                        lblConnectStatus.Visible = True
                        SmartLib.CloseAllMDI(Me)
                        Exit Sub
                    ElseIf "2013.1 Build 00" > SmartUpdaterInfo.Instance.SmartSQLVersion Then
                        lblConnectStatus.Text = "SmartBizSQL version is not compatible with client socket. Please upgrade SmartBizSQL to 2013.1 Build 00."
                        lblConnectStatus.Visible = True
                        SmartLib.CloseAllMDI(Me)
                        Exit Sub
                    End If
                    ' iCenter system data is fetched only after both SmartBizSQL checks pass, and
                    ' its versions are then checked the same two ways.
                    SmartSQLClient.Instance.GetiCenterAcSystem()
                    If "2013.2 Build 0004" < SmartUpdaterInfo.Instance.iCenterSocketCompatibleVersion Then
                        lblConnectStatus.Text = "Client Socket version is not compatible with iCenter. Please upgrade client socket to " + SmartUpdaterInfo.Instance.iCenterSocketCompatibleVersion + "."
                        lblConnectStatus.Visible = True
                        SmartLib.CloseAllMDI(Me)
                        Exit Sub
                    ElseIf "2013.2 Build 0000" > SmartUpdaterInfo.Instance.iCenterVersion Then
                        lblConnectStatus.Text = "iCenter version is not compatible with client socket. Please upgrade iCenter to 2013.2 Build 0000."
                        lblConnectStatus.Visible = True
                        SmartLib.CloseAllMDI(Me)
                        Exit Sub
                    End If
                    ' On a server query error CheckSQLCounter sets the iCenter indicator to 1. The
                    ' Exit Sub below then leaves the method, which also skips MinimizeToTray at
                    ' the end of the outer block.
                    CheckSQLCounter()
                    If txtTest01_iCenterConnection.SelectedIndex = 1 Then
                        Exit Sub
                    End If
                    ' When the download/upload window is already open, the registration checks and
                    ' the reopening are skipped, so repeated timer ticks don't stack windows. The
                    ' form still goes to the tray.
                    If sql40040DownloadUpload.IsFormOpened = False Then
                        Dim cmd As SmartCommand
                        Dim dtbResult As DataTable

                        cmd = New SmartCommand("Select 1 as rCount From AcClientSocketSQL Where AcClientSocketSQLID=@AcClientSocketSQLID#s")
                        Dim smartACError As New SmartAccErrMsgList
                        cmd.SetParameter("AcClientSocketSQLID", txtAcClientSocketID.Text)
                        dtbResult = cmd.ExecuteDataTable(smartACError)
                        ' A query error is treated as a lost connection and does not log out,
                        ' unlike the missing-row cases below, which do log out.
                        If smartACError.Count > 0 Then
                            txtTest01_iCenterConnection.SelectedIndex = 1
                            lblConnectStatus.Text = "Failed to connect to server. Please retry."
                            lblConnectStatus.Visible = True
                            Exit Sub
                        End If
                        If dtbResult.Rows.Count < 1 Then
                            lblConnectStatus.Text = "Unable to retrieve Client Socket detail in the server. Please re-register Client Socket."
                            lblConnectStatus.Visible = True
                            SmartConnectionLib.Instance.SmartLoginService.Logout()
                            Exit Sub
                        End If

                        Dim cmdCompSetting As SmartCommand
                        ' Company settings are found through the company linked to this socket
                        ' registration, so no row means that company has no system setting yet.
                        cmdCompSetting = New SmartCommand("Select 1 as rCount From AcCompanySystemSetting Where AcCompanyID IN (Select AcCompanyID From AcClientSocketSQL Where AcClientSocketSQLID=@AcClientSocketSQLID#s)")
                        cmdCompSetting.SetParameter("AcClientSocketSQLID", txtAcClientSocketID.Text)
                        dtbResult = cmdCompSetting.ExecuteDataTable(smartACError)
                        If dtbResult.Rows.Count < 1 Then
                            lblConnectStatus.Text = "Unable to retrieve Company System Setting in the server. Please complete the setting in i-Center."
                            lblConnectStatus.Visible = True
                            SmartConnectionLib.Instance.SmartLoginService.Logout()
                            Exit Sub
                        End If

                        ' The form is shown before the child is attached through CallMDI and is
                        ' then minimized. The two indicators below mark the database and socket
                        ' checks as passed.
                        Me.Show()
                        Me.WindowState = FormWindowState.Minimized
                        txtTest02_POSDatabaseConnection.SelectedIndex = 0
                        txtTest03_ClientSocketConnection.SelectedIndex = 0
                        SmartLib.CallMDI(Me, sql40040DownloadUpload)
                        Application.DoEvents()
                    End If
                Catch ex As Exception
                    ' Any exception after a successful login closes the child windows, flags the
                    ' database link and rebuilds the SQL client instance. Execution then still
                    ' reaches MinimizeToTray.
                    SmartLib.CloseAllMDI(Me)
                    lblConnectDatabase.Visible = True
                    SmartSQLClient.ReInitInstance()
                End Try
                MinimizeToTray()
            Else
                txtTest01_iCenterConnection.SelectedIndex = 1
                lblConnectStatus.Text = "Failed to connect to server. Please retry."
                lblConnectStatus.Visible = True
                SmartLib.CloseAllMDI(Me)
                SmartConnectionLib.ResetInstance(String.Format("{2}://{0}:{1}/bin",
                              SmartClientEmbeddedDB.Instance().AcServerIPHost,
                              SmartClientEmbeddedDB.Instance().AcServerPort, SmartClientEmbeddedDB.Instance().AcServerProtocol), STR_SmartIMSService)
            End If
        Catch ex As Exception
            ' Any exception from login or encryption keeps the preset generic text and resets the
            ' connection as a rejected login does. Unlike a rejected login, it also signs out.
            txtTest01_iCenterConnection.SelectedIndex = 1
            lblConnectStatus.Visible = True
            SmartConnectionLib.ResetInstance(String.Format("{2}://{0}:{1}/bin",
                                             SmartClientEmbeddedDB.Instance().AcServerIPHost,
                                             SmartClientEmbeddedDB.Instance().AcServerPort, SmartClientEmbeddedDB.Instance().AcServerProtocol), STR_SmartIMSService)
            SmartLib.CloseAllMDI(Me)
            PerformSignOut()
        End Try
    End Sub
    ''' <summary>
    ''' A failed logout is reported as a connection failure. The Finally block hides the counter
    ''' warning and closes the child windows whether or not logout succeeded.
    ''' </summary>
    Public Sub PerformSignOut()
        Try
            SmartConnectionLib.Instance.SmartLoginService.Logout()
        Catch ex As Exception
            lblConnectStatus.Text = "Failed to connect to server. Please retry."
            lblConnectStatus.Visible = True
        Finally
            lblCheckSQLCounter.Visible = False
            SmartLib.CloseAllMDI(Me)
        End Try
    End Sub

#End Region

#Region "Close to Tray Implementation"

    Private Sub CloseApplication()
        Application.Exit()

    End Sub

    Private Sub biDownloadUpload_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles biDownloadUpload.ItemClick
        PerformLogin()
    End Sub
    Private Sub biClose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles biClose.ItemClick
        ' The Close ribbon button forces hiding to the tray even when chkMinimize is off. Only the
        ' tray menu's Close item exits the application.
        MinimizeToTray(True)
    End Sub

    Private Sub MinimizeToTrayToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MinimizeToTrayToolStripMenuItem.Click
        MinimizeToTray()
    End Sub

    Private Sub nfiMain_DoubleClick(sender As System.Object, e As System.EventArgs) Handles nfiMain.DoubleClick
        ' Double-clicking the icon toggles the form: a minimized form is restored maximized, and
        ' otherwise the minimize menu item is clicked, which honours chkMinimize.
        If (Me.WindowState = FormWindowState.Minimized) Then
            Me.Show()
            Me.WindowState = FormWindowState.Maximized
        Else
            MinimizeToTrayToolStripMenuItem.PerformClick()
        End If
    End Sub
    Private Sub MinimizeToTray(Optional ByVal Close As Boolean = False)
        ' Without Close, the form hides only when chkMinimize is ticked. The tray icon is made
        ' visible so that the hidden form can be reached again.
        If (chkMinimize.EditValue = True) Or (Close = True) Then
            Me.WindowState = FormWindowState.Minimized
            Me.Hide()
            Me.Visible = False
            nfiMain.Visible = True
            Application.DoEvents()
        End If

    End Sub
    Protected Overrides Sub Dispose(ByVal isDisposing As Boolean)
        If isDisposing Then

            ' Disposing the NotifyIcon removes its icon from the notification area when the form
            ' goes away.
            nfiMain.Dispose()
        End If

        MyBase.Dispose(isDisposing)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        CloseApplication()
    End Sub
    Private Sub ShowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowToolStripMenuItem.Click
        Me.Show()
        Me.WindowState = FormWindowState.Maximized
    End Sub
#End Region

#Region "Update Form"
    Private Sub biCheckUpdates_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles biCheckUpdates.ItemClick
        Try
            ' Clearing bAllowSyncData makes timer ticks skip login while the updater runs. The
            ' Finally block restores it even if opening the updater throws.
            bAllowSyncData = False
            SmartLib.CloseAllMDI(Me)
            SmartUpdaterInfo.OpenSmartUpdater()
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error on Check Updates", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            bAllowSyncData = True
        End Try
    End Sub
#End Region

#Region "Auto Login"
    Private Sub timerAutoLogin_Tick(sender As System.Object, e As System.EventArgs) Handles timerAutoLogin.Tick
        ' Each tick starts with the iCenter indicator at failed, and a successful PerformLogin
        ' sets it back to 0.
        txtTest01_iCenterConnection.SelectedIndex = 1
        If bAllowSyncData And IsInformationRegistered() Then
            txtTest03_ClientSocketConnection.SelectedIndex = 0
            ' Login is attempted only while the SQL client reports an open connection. Otherwise
            ' the session is signed out and the database indicator is set to failed.
            If SmartSQLClient.Instance.CheckConnectionIsOpen() Then
                txtTest02_POSDatabaseConnection.SelectedIndex = 0
                PerformLogin()
            Else
                txtTest02_POSDatabaseConnection.SelectedIndex = 1
                PerformSignOut()
            End If
        Else
            ' When sync is paused or registration is missing, only the socket indicator is marked
            ' failed and nothing else changes.
            txtTest03_ClientSocketConnection.SelectedIndex = 1
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Compares every counter code from AcStkCt with the location IDs registered for this socket on
    ''' the server and lists the codes that are missing. For example, local codes A, B and C with
    ''' server rows A and C give "1 counter not sync to i-Center." and a tooltip listing B.
    ''' </summary>
    Private Sub CheckSQLCounter()

        Try
            Dim smartACError As New SmartAccErrMsgList

            Dim cmdCheck As SmartCommand
            cmdCheck = New SmartCommand("Select AcLocationID From AcClientSocketSQLCounter Where AcClientSocketSQLID=@AcClientSocketSQLID#s")
            cmdCheck.SetParameter("AcClientSocketSQLID", txtAcClientSocketID.Text)
            Dim dtbCheck As DataTable = cmdCheck.ExecuteDataTable(smartACError)

            ' A server query error resets the connection and sets indicator 1, which PerformLogin
            ' reads right after this call to stop.
            If smartACError.Count > 0 Then
                txtTest01_iCenterConnection.SelectedIndex = 1
                lblConnectStatus.Text = "Failed to connect to server. Please retry."
                lblConnectStatus.Visible = True
                lblCheckSQLCounter.Visible = False
                SmartLib.CloseAllMDI(Me)
                SmartConnectionLib.ResetInstance(String.Format("{2}://{0}:{1}/bin",
                              SmartClientEmbeddedDB.Instance().AcServerIPHost,
                              SmartClientEmbeddedDB.Instance().AcServerPort, SmartClientEmbeddedDB.Instance().AcServerProtocol), STR_SmartIMSService)
                Exit Sub
            End If
            Dim cmd As SmartSQLClientCommand
            Dim dtb As DataTable
            Dim row As DataRow
            Dim datarows() As DataRow
            Dim Msg As System.Text.StringBuilder
            Dim i As Integer

            ' This query uses SmartSQLClientCommand, a different command type from the server
            ' query above, and passes no error list, so its failures reach the Catch.
            cmd = New SmartSQLClientCommand("Select Code From AcStkCt")
            dtb = cmd.ExecuteDataTable

            Msg = New System.Text.StringBuilder
            i = 0
            For Each row In dtb.Rows
                ' Doubling single quotes keeps the DataTable filter expression valid when a code
                ' contains an apostrophe.
                datarows = dtbCheck.Select("AcLocationID='" & row("Code").ToString.Replace("'", "''") & "'")
                If datarows.Length = 0 Then
                    Msg.AppendLine("   " & row("Code").ToString)
                    i = i + 1
                End If
            Next
            ' A non-empty message means at least one code had no matching server row, and i holds
            ' how many.
            If Msg.ToString <> String.Empty Then
                lblCheckSQLCounter.Text = i & " counter not sync to i-Center."
                lblCheckSQLCounter.ToolTip = "   Please update the following counter in setup server connection." & vbCrLf & vbCrLf & Msg.ToString
                lblCheckSQLCounter.Visible = True
            Else
                lblCheckSQLCounter.Visible = False
            End If
        Catch ex As Exception
            ' Errors here close the child windows and rebuild the SQL client, but they leave the
            ' iCenter indicator unchanged, so PerformLogin carries on.
            SmartLib.CloseAllMDI(Me)
            lblConnectDatabase.Visible = True
            lblCheckSQLCounter.Visible = False

            SmartSQLClient.ReInitInstance()
        End Try
    End Sub

End Class
