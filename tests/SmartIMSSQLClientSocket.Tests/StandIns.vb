Imports System.IO

''' <summary>
''' Starts the SQL Server and i-Center stand-ins once for the tests that need them, with a fresh data folder, and
''' points the program's settings at them. The processes end with the test run.
''' </summary>
Public Class StandIns
    Implements IDisposable

    Public Shared ReadOnly SqlPort As Integer = FreePort()
    Public Shared ReadOnly ICenterPort As Integer = FreePort()
    Public Shared ReadOnly PosConnectionString As String = String.Format("Data Source=127.0.0.1,{0};Initial Catalog=POS;User ID=sa;Password=sa;Connect Timeout=5", SqlPort)

    Public Shared ReadOnly DataFolder As String = Path.Combine(Path.GetTempPath(), "smartims-tests-" & Guid.NewGuid.ToString("N"))

    Private ReadOnly FProcesses As New List(Of Process)

    Public Sub New()
        Start("SqlServer.exe", SqlPort & " """ & DataFolder & """", "listening")
        Start("ICenter.exe", ICenterPort & " 127.0.0.1," & SqlPort & " ADMIN ICENTER", "listening")
        SmartClientEmbeddedDB.Instance.SaveProperty(New Dictionary(Of String, String) From {
            {"AcServerIPHost", "127.0.0.1"}, {"AcServerPort", ICenterPort.ToString}, {"AcServerProtocol", "http"},
            {"LastDatabaseName", "ICENTER"}, {"LastUserName", "ADMIN"}, {"LastPassword", "secret"},
            {"POSDatabaseName", "POS"}, {"POSDatabaseConnectionString", PosConnectionString}, {"AcClientSocketID", "SOCKET01"}, {"AcCompanyID", "HQ"}})
        SmartSQLClient.ReInitInstance()
        ResetConnection()
        Login()
        Run(New SmartCommand("Insert Into AcClientSocketSQL (AcClientSocketSQLID, AcCompanyID) Values ('SOCKET01', 'HQ')"))
    End Sub

    Public Shared Function FreePort() As Integer
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
    End Function

    ''' <summary>One tick of a panel's timer, which runs the panel's process when it is due, as the timer does.</summary>
    Public Shared Sub Tick(ByVal panel As SmartSyncControlBase)
        GetType(SmartSyncControlBase).GetMethod("tmrMain_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(panel, {panel, EventArgs.Empty})
    End Sub

    ''' <summary>Inserts a row into an i-Center table from name, value pairs, each value as a parameter.</summary>
    Public Shared Sub Put(ByVal table As String, ByVal ParamArray pairs() As Object)
        Dim names As String() = Enumerable.Range(0, pairs.Length \ 2).Select(Function(i) CStr(pairs(2 * i))).ToArray()
        Dim cmd As New SmartCommand("Insert Into " & table & " (" & String.Join(", ", names) & ") Values (" &
            String.Join(", ", names.Select(Function(n, i) "@" & n & If(TypeOf pairs(2 * i + 1) Is String, "#s", If(TypeOf pairs(2 * i + 1) Is Date, "#t", "#n")))) & ")")
        Run(WithValues(cmd, pairs))
    End Sub

    ''' <summary>cmd with the name, value pairs as its parameters.</summary>
    Public Shared Function WithValues(Of T As SmartCommand)(ByVal cmd As T, ByVal pairs() As Object) As T
        For i As Integer = 0 To pairs.Length - 1 Step 2
            cmd.SetParameter(CStr(pairs(i)), pairs(i + 1))
        Next
        Return cmd
    End Function

    ''' <summary>Runs sql on POS with the name, value pairs as parameters; fails the test on an error.</summary>
    Public Shared Sub Pos(ByVal sql As String, ByVal ParamArray pairs() As Object)
        Run(WithValues(New SmartSQLClientCommand(sql), pairs))
    End Sub

    Public Shared Function PosRows(ByVal sql As String, ByVal ParamArray pairs() As Object) As DataTable
        Return WithValues(New SmartSQLClientCommand(sql), pairs).ExecuteDataTable()
    End Function

    ''' <summary>Runs sql on i-Center with the name, value pairs as parameters; fails the test on an error.</summary>
    Public Shared Sub Ic(ByVal sql As String, ByVal ParamArray pairs() As Object)
        Run(WithValues(New SmartCommand(sql), pairs))
    End Sub

    Public Shared Function IcRows(ByVal sql As String, ByVal ParamArray pairs() As Object) As DataTable
        Dim errs As New SmartAccErrMsgList
        IcRows = WithValues(New SmartCommand(sql), pairs).ExecuteDataTable(errs)
        Assert.Equal("", errs.Text)
    End Function

    ''' <summary>The calls of a procedure so far, which the POS stand-in records as rows (none before the first).</summary>
    Public Shared Function Calls(ByVal procedure As String) As Integer
        Return New SmartSQLClientCommand("Select CallTime From " & procedure).ExecuteDataTable(New SmartAccErrMsgList).Rows.Count
    End Function

    ''' <summary>The SyncStatus that i-Center holds for a panel of SOCKET01.</summary>
    Public Shared Function SyncStatus(ByVal syncID As String) As String
        Return IcRows("Select SyncStatus From AcClientSocketSQLSyncAs Where AcClientSocketSQLID=@ID#s And AcClientSocketSQLSyncID=@SyncID#s", "ID", "SOCKET01", "SyncID", syncID).Rows(0)("SyncStatus").ToString
    End Function

    ''' <summary>Clicks a panel's button and lets its timer run the process once; the run must succeed.</summary>
    Public Shared Sub RunOk(ByVal panel As SmartSyncControlBase, ByVal button As Control)
        Click(button)
        Tick(panel)
        Assert.Equal("", panel.ProcessLog.Text)
        Assert.Equal(SmartSyncControl.ProcessStatusEnum.Success, panel.ProcessStatus)
    End Sub

    ''' <summary>Runs cmd and fails the test on an error.</summary>
    Public Shared Sub Run(ByVal cmd As SmartCommand)
        Dim errs As New SmartAccErrMsgList
        cmd.ExecuteNonQueryCommand(errs)
        If errs.Count > 0 Then Throw New InvalidOperationException(errs.Text)
    End Sub

    ''' <summary>Raises a button's Click, or a ribbon item's ItemClick, as a click on it does.</summary>
    Public Shared Sub Click(ByVal target As Object)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        If TypeOf target Is DevExpress.XtraBars.BarItem Then
            GetType(DevExpress.XtraBars.BarItem).GetMethod("OnItemClick", flags).Invoke(target, Nothing)
        Else
            GetType(Control).GetMethod("OnClick", flags).Invoke(target, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>A new i-Center session from the settings, as the main form makes it.</summary>
    Public Shared Sub ResetConnection()
        SmartConnectionLib.ResetInstance(String.Format("http://127.0.0.1:{0}/bin", ICenterPort), "SmartIMSService")
    End Sub

    ''' <summary>Logs in with the saved settings, as PerformLogin does.</summary>
    Public Shared Function Login() As Boolean
        Dim security As New SmartAccLibrary.Security.SmartAccSecurity(SmartAccSecureKey.SmartTripleDesKey(), SmartAccSecureKey.SmartTripleDesIV())
        With SmartClientEmbeddedDB.Instance
            Return SmartConnectionLib.Instance.SmartLoginService.Login(.LastUserName, security.Encrypt(.LastPassword.ToLower()), .LastDatabaseName, SmartConnectionLib.Instance.SmartUserInfo)
        End With
    End Function

    ''' <summary>Runs a stand-in beside the tests under mono and waits for the line that says it is ready.</summary>
    Private Sub Start(ByVal exe As String, ByVal arguments As String, ByVal readyText As String)
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe) & """ " & arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim p As Process = Process.Start(info)
        FProcesses.Add(p)
        Dim line As String = p.StandardOutput.ReadLine()
        If line Is Nothing OrElse Not line.Contains(readyText) Then Throw New InvalidOperationException(exe & " did not start: " & line)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p As Process In FProcesses
            If Not p.HasExited Then p.Kill()
        Next
    End Sub

End Class

<CollectionDefinition("stand-ins")>
Public Class StandInsCollection
    Implements ICollectionFixture(Of StandIns)
End Class
