' Stands in for RemObjects SDK / Data Abstract: the HTTP client channel, the remote service and the proxy base.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Runtime.ExceptionServices
Imports System.Threading

Namespace RemObjects.SDK.Types

    Public Class Binary
        Inherits MemoryStream
    End Class

    Public MustInherit Class ComplexType
    End Class

End Namespace

Namespace RemObjects.SDK

    Public Interface IClientChannel
        Sub Dispatch(aMessage As IMessage)
        Function AsyncDispatch(aMessage As IMessage, aCallback As AsyncCallback, aUserData As Object) As IAsyncResult
    End Interface

    Public Interface IClientAsyncResult
        Inherits IAsyncResult
        ''' <summary>Waits for the reply, then returns the message holding it (or raises the call's exception).</summary>
        ReadOnly Property Message As IMessage
    End Interface

    Public Interface IRemoteService
        ReadOnly Property Message As IMessage
        ReadOnly Property Channel As IClientChannel
        ReadOnly Property ServiceName As String
    End Interface

    Public Class RemoteService
        Inherits Component
        Implements IRemoteService

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Message As IMessage Implements IRemoteService.Message
        Public Property Channel As IClientChannel Implements IRemoteService.Channel
        Public Property ServiceName As String Implements IRemoteService.ServiceName
    End Class

    ''' <summary>Sends a BinMessage by HTTP POST to TargetUrl and loads the reply into the same message.</summary>
    Public Class IpHttpClientChannel
        Implements IClientChannel

        Public Property TargetUrl As String
        Public Property UserName As String = ""
        Public Property Password As String = ""
        Public Property UseConnectionPooling As Boolean = True
        ''' <summary>Milliseconds to wait for connect and reply: one hour, as bulk procedures run long.</summary>
        Private Const Timeout As Integer = 3600000

        ''' <summary>
        ''' Only a BinMessage can be sent: the cast fails for any other IMessage, whereas the
        ''' library's channels also carry other message formats.
        ''' </summary>
        Public Sub Dispatch(aMessage As IMessage) Implements IClientChannel.Dispatch
            Dim m = DirectCast(aMessage, BinMessage)
            Dim body As New MemoryStream()
            m.WriteToStream(body)
            If m.MaxMessageSize > 0 AndAlso body.Length > m.MaxMessageSize Then Throw New InvalidDataException("Request is larger than MaxMessageSize.")
            Dim req = DirectCast(WebRequest.Create(TargetUrl), HttpWebRequest)
            req.Method = "POST" : req.ContentType = m.ContentType : req.ContentLength = body.Length
            req.KeepAlive = UseConnectionPooling : req.AllowWriteStreamBuffering = False
            req.Timeout = Timeout : req.ReadWriteTimeout = Timeout
            If UserName <> "" Then req.Credentials = New NetworkCredential(UserName, Password)
            Using s = req.GetRequestStream()
                body.WriteTo(s)
            End Using
            Dim resp As WebResponse
            Try
                resp = req.GetResponse()
            Catch ex As WebException When ex.Response IsNot Nothing AndAlso If(ex.Response.ContentType, "").StartsWith("application/octet-stream")
                resp = ex.Response ' a fault comes with an HTTP error status; loading it raises the server's text
            End Try
            Using resp
                If m.MaxMessageSize > 0 AndAlso resp.ContentLength > m.MaxMessageSize Then Throw New InvalidDataException("Reply is larger than MaxMessageSize.")
                Using s = resp.GetResponseStream()
                    m.ReadFromStream(s)
                End Using
            End Using
        End Sub

        ''' <summary>Runs Dispatch on a pool thread; the result's Message waits for it.</summary>
        Public Function AsyncDispatch(aMessage As IMessage, aCallback As AsyncCallback, aUserData As Object) As IAsyncResult Implements IClientChannel.AsyncDispatch
            Dim r As New ClientAsyncResult(aMessage, aUserData)
            ThreadPool.QueueUserWorkItem(
                Sub()
                    Try
                        Dispatch(aMessage)
                    Catch ex As Exception
                        r.Failure = ExceptionDispatchInfo.Capture(ex)
                    End Try
                    r.Done.Set()
                    If aCallback IsNot Nothing Then aCallback(r)
                End Sub)
            Return r
        End Function
    End Class

    Friend Class ClientAsyncResult
        Implements IClientAsyncResult

        Private ReadOnly fMessage As IMessage, fState As Object
        Friend ReadOnly Done As New ManualResetEvent(False)
        Friend Failure As ExceptionDispatchInfo

        Public Sub New(aMessage As IMessage, aState As Object)
            fMessage = aMessage : fState = aState
        End Sub

        Public ReadOnly Property Message As IMessage Implements IClientAsyncResult.Message
            Get
                Done.WaitOne()
                If Failure IsNot Nothing Then Failure.Throw()
                Return fMessage
            End Get
        End Property

        Public ReadOnly Property AsyncState As Object Implements IAsyncResult.AsyncState
            Get
                Return fState
            End Get
        End Property

        Public ReadOnly Property AsyncWaitHandle As WaitHandle Implements IAsyncResult.AsyncWaitHandle
            Get
                Return Done
            End Get
        End Property

        Public ReadOnly Property CompletedSynchronously As Boolean Implements IAsyncResult.CompletedSynchronously
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property IsCompleted As Boolean Implements IAsyncResult.IsCompleted
            Get
                Return Done.WaitOne(0)
            End Get
        End Property
    End Class

    ''' <summary>Base of the service proxies: holds the message, the channel and the interface name.</summary>
    Public MustInherit Class Proxy
        Private ReadOnly fMessage As IMessage, fChannel As IClientChannel, fOverrideName As String

        Protected Sub New(aMessage As IMessage, aClientChannel As IClientChannel, aOverrideInterfaceName As String)
            fMessage = aMessage : fChannel = aClientChannel : fOverrideName = aOverrideInterfaceName
        End Sub

        ''' <summary>Uses the service's message and channel; the interface name stays the proxy's own.</summary>
        Protected Sub New(aRemoteService As IRemoteService, aOverrideInterfaceName As String)
            Me.New(aRemoteService.Message, aRemoteService.Channel, aOverrideInterfaceName)
        End Sub

        Protected MustOverride Function __GetInterfaceName() As String

        Protected Function __GetActiveInterfaceName() As String
            Return If(String.IsNullOrEmpty(fOverrideName), __GetInterfaceName(), fOverrideName)
        End Function

        Protected Function __GetMessage() As IMessage
            Return fMessage
        End Function

        Protected ReadOnly Property __ClientChannel As IClientChannel
            Get
                Return fChannel
            End Get
        End Property
    End Class

End Namespace
