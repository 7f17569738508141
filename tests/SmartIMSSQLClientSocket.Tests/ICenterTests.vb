''' <summary>
''' Checks the i-Center connection itself: a login followed by a parameterised query, a login
''' refused for an unknown user, and the error a command gets after logout. Each test resets the
''' connection first, so none depends on a session another test left open.
''' </summary>
<Collection("stand-ins")>
Public Class ICenterTests

    <Fact>
    Public Sub ALoggedInSmartCommandReadsICenterRowsWithItsParameters()
        StandIns.ResetConnection()
        Assert.True(StandIns.Login())
        Dim cmd As New SmartCommand("Select Version, SocketCompatibleVersion From AcSystem Where Version=@version#s")
        ' The parameter is set as Version while the SQL names it @version, so the row read back
        ' shows the name matched despite the different case.
        cmd.SetParameter("Version", "2013.2 Build 0004")
        Dim errs As New SmartAccErrMsgList
        Dim dt As DataTable = cmd.ExecuteDataTable(errs)
        Assert.Empty(errs)
        Assert.Equal("2013.2 Build 0004", dt.Rows(0)("SocketCompatibleVersion"))
    End Sub

    <Fact>
    Public Sub AnUnknownUserCannotLogIn()
        StandIns.ResetConnection()
        Dim security As New SmartAccLibrary.Security.SmartAccSecurity(SmartAccSecureKey.SmartTripleDesKey(), SmartAccSecureKey.SmartTripleDesIV())
        Assert.False(SmartConnectionLib.Instance.SmartLoginService.Login("NOBODY", security.Encrypt("x"), "ICENTER", SmartConnectionLib.Instance.SmartUserInfo))
    End Sub

    <Fact>
    Public Sub AfterLogoutASmartCommandGetsSessionCouldNotBeFound()
        StandIns.ResetConnection()
        Assert.True(StandIns.Login())
        SmartConnectionLib.Instance.SmartLoginService.Logout()
        Dim errs As New SmartAccErrMsgList
        Call New SmartCommand("Update AcSystem Set Version=Version").ExecuteNonQueryCommand(errs)
        Assert.Contains("Session could not be found", errs.Text)
    End Sub

End Class
