' Client-side asynchronous proxy for the SmartMultiDBLoginService GetConnectionString call, built
' on the inherited multi-database login proxy and a RemObjects SDK client channel.
' BeginGetConnectionString builds a request message and dispatches it, returning an IAsyncResult
' without waiting. EndGetConnectionString must later be given that result to read the string
' reply. Every constructor only forwards its arguments to the base proxy.
Option Strict Off
Option Explicit On
Imports RemObjects.SDK
Namespace SmartIMSLibrary
Public Class SmartMultiDBLoginService_AsyncProxy 
	Inherits RemObjects.DataAbstract.Server.MultiDbLoginServiceV5_AsyncProxy
	Implements ISmartMultiDBLoginService_Async
	
	Sub New(aMessage As IMessage, aClientChannel As IClientChannel) 
		MyBase.New(aMessage, aClientChannel )
	End Sub
	
	Sub New(aMessage As IMessage, aClientChannel As IClientChannel, aOverrideInterfaceName As String) 
		MyBase.New(aMessage, aClientChannel , aOverrideInterfaceName)
	End Sub
	
	Sub New(aRemoteService As IRemoteService) 
		MyBase.New(aRemoteService)
	End Sub
	
	Sub New(aRemoteService As IRemoteService, aOverrideInterfaceName As String) 
		MyBase.New(aRemoteService, aOverrideInterfaceName )
	End Sub
	
	''' <summary>
	''' Fixed service name for this proxy; the constructors that take aOverrideInterfaceName hand an
	''' alternative name to the base class.
	''' </summary>
	Protected Overrides Function __GetInterfaceName() As String 
		Return "SmartMultiDBLoginService"
	End Function
	
#Region "GetConnectionString"  
	Public Overridable Function BeginGetConnectionString(aConnectionName As String, __Callback As AsyncCallback, __UserData As Object) As IAsyncResult Implements ISmartMultiDBLoginService_Async.BeginGetConnectionString
		Dim __Message = __GetMessage()
		' The request is addressed to the SmartIMSLibrary namespace and the active interface name,
		' which may differ from the fixed name when an override was given.
		__Message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "GetConnectionString")
		__Message.WriteUtf8String("aConnectionName", aConnectionName)
		__Message.FinalizeMessage()
		Return __ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
	End Function
	
	Public Overridable Function EndGetConnectionString(__AsyncResult As IAsyncResult) As String Implements ISmartMultiDBLoginService_Async.EndGetConnectionString
		Dim __Message = CType(__AsyncResult, IClientAsyncResult).Message
		' The reply comes from the "Result" field as an ANSI string, while the argument was sent
		' as UTF-8; the message is cleared once the value has been read.
		Dim __Result = __Message.ReadAnsiString("Result")
		__Message.Clear()
		Return __Result
	End Function
#End Region
	
End Class
End Namespace
