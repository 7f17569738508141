Imports RemObjects.SDK
Imports SmartIMSSQLClientSocket.SmartIMSLibrary

''' <summary>
''' The i-Center session: one RemoteService (one channel and one message, so one client ID) that both the
''' login proxy and the SmartIMSService data proxy use, so that a login holds for the data calls.
''' </summary>
Public Class SmartConnectionLib

    Private Shared FInstance As SmartConnectionLib

    Public SmartUserInfo As RemObjects.DataAbstract.Server.UserInfo
    Public ReadOnly SmartLoginService As ISmartMultiDBLoginService
    Public ReadOnly SmartIMSService As ISmartIMSService

    Private Sub New(ByVal targetUrl As String, ByVal serviceName As String)
        Dim service As New RemoteService(Nothing)
        service.Channel = New IpHttpClientChannel With {.TargetUrl = targetUrl}
        service.Message = New BinMessage
        service.ServiceName = serviceName
        SmartLoginService = CoSmartMultiDBLoginService.Create(service)
        SmartIMSService = CoSmartIMSService.Create(service)
    End Sub

    ''' <summary>A new session at targetUrl, e.g. http://127.0.0.1:8000/bin; the old one is dropped.</summary>
    Public Shared Sub ResetInstance(ByVal targetUrl As String, ByVal serviceName As String)
        FInstance = New SmartConnectionLib(targetUrl, serviceName)
    End Sub

    ''' <summary>The current session; made from the saved settings when none was reset yet.</summary>
    Public Shared Function Instance() As SmartConnectionLib
        If FInstance Is Nothing Then
            With SmartClientEmbeddedDB.Instance
                ResetInstance(String.Format("{2}://{0}:{1}/bin", .AcServerIPHost, .AcServerPort, .AcServerProtocol), "SmartIMSService")
            End With
        End If
        Return FInstance
    End Function

End Class
