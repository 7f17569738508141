Imports System.Security.Cryptography
Imports System.Data.Sql
Imports DevExpress.XtraEditors
Imports SmartAccLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class sql20040SetupWizard
    Inherits smartScreenBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only managed components are released here, and only when called from Dispose rather than
        ' the finalizer. The components field stays Nothing when the designer added no components,
        ' so the check is needed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form must release its own resources on both paths, so this runs whether or not
        ' disposing is True.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that the Handles btnUpdateLocation.Click clause on
    ''' btnUpdateLocation_Click can bind to it.
    ''' </summary>
    Friend WithEvents btnUpdateLocation As DevExpress.XtraEditors.SimpleButton

#Region "Declaration"
    ''' <summary>
    ''' Passed as the second argument to SmartConnectionLib.ResetInstance each time a new session is
    ''' started.
    ''' </summary>
    Private Const STR_SmartIMSService As String = "SmartIMSService"
    Private Const STR_AcServerConnectionName As String = "i-Center"

    ''' <summary>
    ''' SqlDataSourceEnumerator has no public constructor. An instance comes only from
    ''' SqlDataSourceEnumerator.Instance, and its GetDataSources returns a DataTable.
    ''' </summary>
    Dim servers As SqlDataSourceEnumerator
    Dim tableServers As DataTable
    ''' <summary>
    ''' Filled by btnRetrieveLocationFromICenter_Click and read by WriteCounters. It stays Nothing
    ''' until counters are retrieved, so WriteCounters can then only delete.
    ''' </summary>
    Dim dtCounter As DataTable

    Private FDatabaseInstanceName As String
    Private FDatabaseName As String
    Private FUserName As String
    Private FPassword As String
    Private FIntegratedSecurity As Boolean
#End Region

#Region "Steps"
    ''' <summary>
    ''' Copies the stored settings into the controls of all three steps. When no port or protocol is
    ''' stored, 8000 and "http" are shown instead.
    ''' </summary>
    Private Sub sql20040SetupWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With SmartClientEmbeddedDB.Instance
            txtAcServerIPHost.Text = .AcServerIPHost
            txtAcServerPort.EditValue = If(.AcServerPort = "", 8000D, CDec(.AcServerPort))
            txtAcServerProtocol.EditValue = If(.AcServerProtocol = "", "http", .AcServerProtocol)
            Database = .LastDatabaseName
            tbUserName.Text = .LastUserName
            tbPassword.Text = .LastPassword
            txtConnectionString.Text = .POSDatabaseConnectionString
            cboDatabaseName.Text = .POSDatabaseName
            ' Step 2's server, user, password and integrated-security controls are taken apart
            ' from the saved connection string, so they match what POSConnectionString would
            ' rebuild.
            If .POSDatabaseConnectionString <> "" Then
                Dim connection As New SqlClient.SqlConnectionStringBuilder(.POSDatabaseConnectionString)
                cboSQLServerInstanceName.Text = connection.DataSource
                txtUserName.Text = connection.UserID
                txtPassword.Text = connection.Password
                chkIntegratedSecurity.Checked = connection.IntegratedSecurity
            End If
            txtAcClientSocketID.Text = .AcClientSocketID
        End With
    End Sub

    ''' <summary>A new i-Center session at the server of step 1.</summary>
    Private Sub ResetConnection()
        SmartConnectionLib.ResetInstance(String.Format("{2}://{0}:{1}/bin", txtAcServerIPHost.Text, CInt(txtAcServerPort.EditValue), txtAcServerProtocol.EditValue), STR_SmartIMSService)
    End Sub

    ''' <summary>Logs in to i-Center with the user, password and database of step 1; a failure is shown in label.</summary>
    Private Function Login(ByVal label As LabelControl) As Boolean
        Try
            ' The session is rebuilt before every login, so edits to the host, port or protocol
            ' take effect without saving step 1 first.
            ResetConnection()
            ' The password is lower-cased before it is encrypted with the triple DES key and IV,
            ' so "Abc" and "abc" send the same value.
            Dim security As New SmartAcc.Security.SmartAccSecurity(SmartAccSecureKey.SmartTripleDesKey(), SmartAccSecureKey.SmartTripleDesIV())
            ' The database comes from step 1's cbDatabase, not step 2's cboDatabaseName. On
            ' success the caller is left logged in and must call Logout.
            If SmartConnectionLib.Instance.SmartLoginService.Login(tbUserName.Text, security.Encrypt(tbPassword.Text.ToLower()), cbDatabase.Text, SmartConnectionLib.Instance.SmartUserInfo) Then Return True
            label.Text = "Message: Login failed. Please check the user name, password and database."
        Catch ex As Exception
            ' Any exception from the reset, the encryption or the service call becomes a message
            ' and a False result, so callers only test the Boolean.
            label.Text = "Message: " & ex.Message
        End Try
        Return False
    End Function

    ''' <summary>
    ''' A failed logout is ignored, so it cannot replace the message or result of the work done
    ''' before it.
    ''' </summary>
    Private Sub Logout()
        Try
            SmartConnectionLib.Instance.SmartLoginService.Logout()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The SqlClient connection string of step 2.</summary>
    Private Function POSConnectionString() As String
        ' User ID and password are added only without integrated security. For example, server
        ' "POS01\SQLEXPRESS", database "Shop" and the box checked give "Data
        ' Source=POS01\SQLEXPRESS;Initial Catalog=Shop;Integrated Security=True".
        Dim connection As New SqlClient.SqlConnectionStringBuilder With {.DataSource = cboSQLServerInstanceName.Text, .InitialCatalog = cboDatabaseName.Text, .IntegratedSecurity = chkIntegratedSecurity.Checked}
        If Not chkIntegratedSecurity.Checked Then
            connection.UserID = txtUserName.Text
            connection.Password = txtPassword.Text
        End If
        Return connection.ConnectionString
    End Function

    ''' <summary>Opens the POS database of step 2; a failure is shown in label.</summary>
    Private Function OpenPOSDatabase(ByVal label As LabelControl) As Boolean
        ' The built string is written to the text box first, so the string tested here is the one
        ' step 2 later saves from that box.
        txtConnectionString.Text = POSConnectionString()
        Try
            ' The connection is closed again as soon as Open returns; only whether the server and
            ' credentials accept it is checked.
            Using connection As New SqlClient.SqlConnection(txtConnectionString.Text)
                connection.Open()
            End Using
            Return True
        Catch ex As Exception
            label.Text = "Message: " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only the session is reset; the connection names are fetched without a login.
    ''' </summary>
    Private Sub btnRetrieveDatabaseListing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRetrieveDatabaseListing.Click
        Try
            ResetConnection()
            Databases = SmartConnectionLib.Instance.SmartLoginService.GetConnectionNames()
            DefaultDatabase = SmartClientEmbeddedDB.Instance.LastDatabaseName
            lblConnectStatus.Text = "Message: Database list retrieved."
        Catch ex As Exception
            lblConnectStatus.Text = "Message: " & ex.Message
        End Try
    End Sub

    Private Sub btnTestLogin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestLogin.Click
        ' Set to "N" first, so a failed login leaves "N" and the message that Login wrote.
        txtStep1Result.EditValue = "N"
        If Login(lblConnectStatus) Then
            Logout()
            txtStep1Result.EditValue = "Y"
            lblConnectStatus.Text = "Message: Login succeeded."
        End If
    End Sub

    Private Sub btnSaveStep01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveStep01.Click
        ' Nothing is saved unless the login succeeds, and the session is closed at once because
        ' step 1 only checks the credentials.
        If Not Login(lblConnectStatus) Then Exit Sub
        Logout()
        ' The port is stored as whole-number text, e.g. 8000D becomes "8000", which the Load
        ' handler reads back with CDec.
        SmartClientEmbeddedDB.Instance.SaveProperty(New Dictionary(Of String, String) From {
            {"AcServerIPHost", txtAcServerIPHost.Text}, {"AcServerPort", CInt(txtAcServerPort.EditValue).ToString}, {"AcServerProtocol", txtAcServerProtocol.EditValue.ToString},
            {"LastDatabaseName", cbDatabase.Text}, {"LastUserName", tbUserName.Text}, {"LastPassword", tbPassword.Text}})
        txtStep1Result.EditValue = "Y"
        lblConnectStatus.Text = "Message: Setting saved."
    End Sub

    Private Sub btnTestPOSConnection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestPOSConnection.Click
        ' As in step 1, "N" stays unless the database opens.
        txtStep2Result.EditValue = "N"
        If OpenPOSDatabase(lblConnectStatus2) Then
            txtStep2Result.EditValue = "Y"
            lblConnectStatus2.Text = "Message: Connection succeeded."
        End If
    End Sub

    Private Sub btnSaveStep2Setting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveStep2Setting.Click
        ' On success OpenPOSDatabase has just rebuilt txtConnectionString, so the saved string is
        ' the one that opened.
        If Not OpenPOSDatabase(lblConnectStatus2) Then Exit Sub
        SmartClientEmbeddedDB.Instance.SaveProperty(New Dictionary(Of String, String) From {{"POSDatabaseName", cboDatabaseName.Text}, {"POSDatabaseConnectionString", txtConnectionString.Text}})
        ' Called only after the new name and connection string have been saved.
        SmartSQLClient.ReInitInstance()
        txtStep2Result.EditValue = "Y"
        lblConnectStatus2.Text = "Message: Setting saved."
    End Sub

    ''' <summary>The i-Center companies to choose from, and the POS counters with what i-Center holds of them for this socket.</summary>
    Private Sub btnRetrieveLocationFromICenter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRetrieveLocationFromICenter.Click
        ' The company and counter queries below run as SmartCommand between Login and Logout.
        If Not Login(lblConnectStatus3) Then Exit Sub
        Dim errs As New SmartAccErrMsgList
        cboAcLocation.Properties.DataSource = New SmartCommand("Select AcCompanyID, AcCompanyName From AcCompany").ExecuteDataTable(errs)
        cboAcLocation.Properties.ValueMember = "AcCompanyID"
        cboAcLocation.Properties.DisplayMember = "AcCompanyName"
        ' The stored company is preselected when one exists.
        If SmartClientEmbeddedDB.Instance.AcCompanyID <> "" Then cboAcLocation.EditValue = SmartClientEmbeddedDB.Instance.AcCompanyID
        Dim cmd As New SmartCommand("Select AcLocationID, IsSync, IsConfirm From AcClientSocketSQLCounter Where AcClientSocketSQLID=@AcClientSocketSQLID#s")
        cmd.SetParameter("AcClientSocketSQLID", txtAcClientSocketID.Text)
        Dim registered As DataTable = cmd.ExecuteDataTable(errs)
        ' The session is closed before the counter loop, whose list of counters comes from
        ' SmartSQLClientCommand.
        Logout()
        ' Each POS counter code gets exactly one row here, whether or not the server has a row for
        ' it.
        dtCounter = New DataTable("AcClientSocketSQLCounter")
        dtCounter.Columns.Add("AcLocationID")
        dtCounter.Columns.Add("IsSync")
        dtCounter.Columns.Add("IsConfirm")
        For Each row As DataRow In New SmartSQLClientCommand("Select Code From AcStkCt").ExecuteDataTable(errs).Rows
            ' Single quotes are doubled for the DataTable.Select filter syntax, e.g. code O'Neil
            ' becomes the filter AcLocationID='O''Neil'.
            Dim found() As DataRow = registered.Select("AcLocationID='" & row("Code").ToString.Replace("'", "''") & "'")
            If found.Length > 0 Then
                ' If several server rows match a code, only the first one's flags are used.
                dtCounter.Rows.Add(row("Code"), found(0)("IsSync"), found(0)("IsConfirm"))
            Else
                ' Counters the server does not hold start as "N"/"N", so WriteCounters skips them
                ' unless IsSync is changed to "Y" in the grid.
                dtCounter.Rows.Add(row("Code"), "N", "N")
            End If
        Next
        grdLocation.DataSource = dtCounter
        ' Errors from all three queries are collected in one list and shown together; without
        ' errors the success text is shown.
        lblConnectStatus3.Text = If(errs.Count > 0, "Message: " & errs.Text, "Message: Company and counters retrieved.")
    End Sub

    ''' <summary>Writes this socket's counters to i-Center: one AcClientSocketSQLCounter row for each counter to sync.</summary>
    Private Sub WriteCounters(ByVal companyID As String, ByVal errs As SmartAccErrMsgList)
        ' Every row for this socket is deleted first and only the sync rows are inserted again, so
        ' a counter whose IsSync is cleared disappears from the server.
        Dim cmd As New SmartCommand("Delete From AcClientSocketSQLCounter Where AcClientSocketSQLID=@AcClientSocketSQLID#s")
        cmd.SetParameter("AcClientSocketSQLID", txtAcClientSocketID.Text)
        cmd.ExecuteNonQueryCommand(errs)
        ' When no counters were retrieved, the delete above has still run, leaving this socket
        ' with no counter rows.
        If dtCounter Is Nothing Then Exit Sub
        For Each row As DataRow In dtCounter.Rows
            ' Deleted rows are skipped because reading their values would throw. Only rows marked
            ' "Y" are written.
            If row.RowState <> DataRowState.Deleted AndAlso row("IsSync").ToString = "Y" Then
                cmd = New SmartCommand("Insert Into AcClientSocketSQLCounter (AcClientSocketSQLID, AcCompanyID, AcLocationID, IsSync, IsConfirm) Values (@AcClientSocketSQLID#s, @AcCompanyID#s, @AcLocationID#s, @IsSync#s, @IsConfirm#s)")
                cmd.SetParameter("AcClientSocketSQLID", txtAcClientSocketID.Text)
                cmd.SetParameter("AcCompanyID", companyID)
                cmd.SetParameter("AcLocationID", row("AcLocationID").ToString)
                cmd.SetParameter("IsSync", "Y")
                ' Any IsConfirm value other than "Y", including an empty one, is written as "N".
                cmd.SetParameter("IsConfirm", If(row("IsConfirm").ToString = "Y", "Y", "N"))
                ' Errors are added to errs and the loop goes on, so one failed insert does not
                ' stop the others.
                cmd.ExecuteNonQueryCommand(errs)
            End If
        Next
    End Sub

    Private Sub btnSaveStep3Setting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveStep3Setting.Click
        txtStep3Result.EditValue = "N"
        ' The inputs are checked before logging in, so a missing socket ID or company costs no
        ' round trip.
        If txtAcClientSocketID.Text = "" OrElse cboAcLocation.EditValue Is Nothing OrElse cboAcLocation.EditValue.ToString = "" Then
            lblConnectStatus3.Text = "Message: Please enter the Client Socket ID and choose the company."
            Exit Sub
        End If
        If Not Login(lblConnectStatus3) Then Exit Sub
        Dim errs As New SmartAccErrMsgList
        ' The socket row is inserted if it is missing and updated otherwise, in one statement.
        Dim cmd As New SmartCommand("If Not Exists (Select 1 From AcClientSocketSQL Where AcClientSocketSQLID=@AcClientSocketSQLID#s) Insert Into AcClientSocketSQL (AcClientSocketSQLID, AcCompanyID, LocalDatabaseName, LocalConnectionString) Values (@AcClientSocketSQLID#s, @AcCompanyID#s, @LocalDatabaseName#s, @LocalConnectionString#s) Else Update AcClientSocketSQL Set AcCompanyID=@AcCompanyID#s, LocalDatabaseName=@LocalDatabaseName#s, LocalConnectionString=@LocalConnectionString#s Where AcClientSocketSQLID=@AcClientSocketSQLID#s")
        cmd.SetParameter("AcClientSocketSQLID", txtAcClientSocketID.Text)
        cmd.SetParameter("AcCompanyID", cboAcLocation.EditValue.ToString)
        ' The database name and connection string come from the saved step 2 settings, not from
        ' the text boxes, so step 2 must be saved first for current values to go up.
        cmd.SetParameter("LocalDatabaseName", SmartClientEmbeddedDB.Instance.POSDatabaseName)
        cmd.SetParameter("LocalConnectionString", SmartClientEmbeddedDB.Instance.POSDatabaseConnectionString)
        cmd.ExecuteNonQueryCommand(errs)
        ' Counters are written only when the socket row was stored without error, and with the
        ' same company.
        If errs.Count = 0 Then WriteCounters(cboAcLocation.EditValue.ToString, errs)
        ' The session is closed on both paths before the result is reported.
        Logout()
        If errs.Count > 0 Then
            lblConnectStatus3.Text = "Message: " & errs.Text
            Exit Sub
        End If
        ' The socket and company are kept locally only when every server write succeeded.
        SmartClientEmbeddedDB.Instance.SaveProperty(New Dictionary(Of String, String) From {{"AcClientSocketID", txtAcClientSocketID.Text}, {"AcCompanyID", cboAcLocation.EditValue.ToString}})
        txtStep3Result.EditValue = "Y"
        lblConnectStatus3.Text = "Message: Client Socket registered."
    End Sub

    Private Sub btnUpdateLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateLocation.Click
        If Not Login(lblConnectStatus3) Then Exit Sub
        Dim errs As New SmartAccErrMsgList
        ' The saved company is used, not the combo box, so this relies on step 3 having been saved
        ' before.
        WriteCounters(SmartClientEmbeddedDB.Instance.AcCompanyID, errs)
        Logout()
        lblConnectStatus3.Text = If(errs.Count > 0, "Message: " & errs.Text, "Message: Location updated.")
    End Sub

    ''' <summary>Checks the three steps again: the i-Center login, the POS database, and this socket's registration.</summary>
    Private Sub btnVerify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        ' "Message:" marks that nothing has failed yet. Login and OpenPOSDatabase overwrite the
        ' label only on failure, which the final check relies on.
        lblConnectStatus4.Text = "Message:"
        Dim loggedIn As Boolean = Login(lblConnectStatus4)
        txtStep1Result.EditValue = If(loggedIn, "Y", "N")
        ' The database test runs even when the login failed, so both results are shown at once.
        txtStep2Result.EditValue = If(OpenPOSDatabase(lblConnectStatus4), "Y", "N")
        txtStep3Result.EditValue = "N"
        If loggedIn Then
            Dim errs As New SmartAccErrMsgList
            Dim cmd As New SmartCommand("Select 1 as rCount From AcClientSocketSQL Where AcClientSocketSQLID=@AcClientSocketSQLID#s")
            cmd.SetParameter("AcClientSocketSQLID", txtAcClientSocketID.Text)
            ' Any returned row counts as registered; a failed query returns no row and leaves "N".
            If cmd.ExecuteDataTable(errs).Rows.Count > 0 Then txtStep3Result.EditValue = "Y"
            Logout()
        End If
        If txtStep1Result.EditValue = "Y" AndAlso txtStep2Result.EditValue = "Y" AndAlso txtStep3Result.EditValue = "Y" Then
            lblConnectStatus4.Text = "Message: All three steps are done."
        ElseIf lblConnectStatus4.Text = "Message:" Then
            lblConnectStatus4.Text = "Message: Client Socket is not registered. Please complete step 3."
        End If
    End Sub
#End Region
End Class
