' Client-side asynchronous proxy for the remote "SmartIMSService" interface, built on RemObjects
' SDK messaging. Each remote operation is split into a Begin method that sends the request and an
' End method that reads the reply. A Begin method takes a message from the base class, stamps it
' with the library name "SmartIMSLibrary", the active interface name and the operation name,
' writes the arguments as named fields, finalizes it and hands it to the client channel's
' AsyncDispatch, returning the IAsyncResult. The matching End method must later receive that same
' IAsyncResult, casts it to IClientAsyncResult to reach the reply message, reads the field
' "Result" with a reader of the right type, then clears the message. The constructors only forward
' to the base proxy, which supplies the message and channel used by every call.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization
Imports RemObjects.SDK
Imports RemObjects.SDK.Types


Namespace SmartIMSLibrary
    
    ''' <summary>
    ''' Every public member is Overridable, so a subclass can replace a single Begin/End pair
    ''' without touching the others. Implementing ISmartIMSService_Async lets callers depend on that
    ''' interface rather than on this concrete proxy. No state is kept in this class itself; all
    ''' shared state (message, channel, interface name) lives in the base
    ''' DataAbstractService_AsyncProxy.
    ''' </summary>
    Public Class SmartIMSService_AsyncProxy
        Inherits RemObjects.DataAbstract.Server.DataAbstractService_AsyncProxy
        Implements ISmartIMSService_Async
        
        ''' <summary>
        ''' Takes the message and channel directly. No interface-name override is passed here,
        ''' unlike the three-argument form below, so requests carry whatever name the base reports
        ''' through __GetActiveInterfaceName.
        ''' </summary>
        Public Sub New(ByVal aMessage As RemObjects.SDK.IMessage, ByVal aClientChannel As RemObjects.SDK.IClientChannel)
            MyBase.New(aMessage, aClientChannel)
        End Sub
        
        ''' <summary>
        ''' Same as the two-argument form but also hands aOverrideInterfaceName to the base.
        ''' Requests name their interface through __GetActiveInterfaceName, not through the constant
        ''' returned by __GetInterfaceName, so this argument is the point where a differently named
        ''' service endpoint can be addressed.
        ''' </summary>
        Public Sub New(ByVal aMessage As RemObjects.SDK.IMessage, ByVal aClientChannel As RemObjects.SDK.IClientChannel, ByVal aOverrideInterfaceName As String)
            MyBase.New(aMessage, aClientChannel, aOverrideInterfaceName)
        End Sub
        
        ''' <summary>
        ''' Builds the proxy from an existing IRemoteService instead of a separate message and
        ''' channel, leaving the base to provide what __GetMessage and __ClientChannel return.
        ''' </summary>
        Public Sub New(ByVal aRemoteService As RemObjects.SDK.IRemoteService)
            MyBase.New(aRemoteService)
        End Sub
        
        ''' <summary>
        ''' Remote-service form with an interface-name override, combining the options of the two
        ''' constructors above; it adds no logic of its own.
        ''' </summary>
        Public Sub New(ByVal aRemoteService As RemObjects.SDK.IRemoteService, ByVal aOverrideInterfaceName As String)
            MyBase.New(aRemoteService, aOverrideInterfaceName)
        End Sub
        
        ''' <summary>
        ''' Default interface name for this proxy. It must match the name under which the server
        ''' exposes the service, or the requests will name an interface the server does not
        ''' recognise.
        ''' </summary>
        Protected Overrides Function __GetInterfaceName() As String
            Return "SmartIMSService"
        End Function
        
        ''' <summary>
        ''' Sends a query whose text is carried in aSQLText; the result comes back as a Binary from
        ''' EndCustomSQLGetData. aIncludeSchema and aMaxRecords are passed through with no range
        ''' checks, so zero or negative counts reach the server as given. Example:
        ''' BeginCustomSQLGetData(sql, True, 100, cb, state) puts three fields on the wire, in the
        ''' order aSQLText, aIncludeSchema, aMaxRecords.
        ''' </summary>
        Public Overridable Function BeginCustomSQLGetData(ByVal aSQLText As String, ByVal aIncludeSchema As Boolean, ByVal aMaxRecords As Integer, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCustomSQLGetData
            ' The message comes from the base class rather than being created here, so its format
            ' is whatever the base provides from the construction arguments.
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            ' The arguments are library name, channel, interface name and operation name. The
            ' operation string "CustomSQLGetData" is what the server dispatches on, so it must
            ' match the server method exactly even if the VB method is renamed.
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CustomSQLGetData")
            ' Field names such as "aSQLText" are wire keys, independent of the VB parameter names.
            ' The query text goes as UTF-8, so non-ASCII characters in the SQL survive, unlike the
            ' ANSI fields used by several other calls.
            __Message.WriteUtf8String("aSQLText", aSQLText)
            __Message.WriteBoolean("aIncludeSchema", aIncludeSchema)
            __Message.WriteInt32("aMaxRecords", aMaxRecords)
            ' Closes the request body; all the Write calls above must come before it.
            __Message.FinalizeMessage
            ' Returns at once without waiting for the reply. Following the .NET Begin/End pattern,
            ' __Callback is invoked with the IAsyncResult when the call completes, and __UserData
            ' travels with it as its AsyncState.
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Must be given the IAsyncResult returned by BeginCustomSQLGetData on this proxy. An
        ''' IAsyncResult that does not implement IClientAsyncResult makes the CType cast throw
        ''' InvalidCastException.
        ''' </summary>
        Public Overridable Function EndCustomSQLGetData(ByVal __AsyncResult As System.IAsyncResult) As RemObjects.SDK.Types.Binary Implements ISmartIMSService_Async.EndCustomSQLGetData
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            ' Binary has no dedicated ReadXxx call here, so the generic Read is given the target
            ' type and streaming format, and the Object it returns is narrowed with CType.
            Dim loc_Result As RemObjects.SDK.Types.Binary = CType(__Message.Read("Result", GetType(RemObjects.SDK.Types.Binary), RemObjects.SDK.StreamingFormat.Default),RemObjects.SDK.Types.Binary)
            ' Clearing happens only after the value has been taken into loc_Result, so the Binary
            ' is obtained before the message contents are discarded. Swapping these two steps
            ' would read from a cleared message.
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Unlike aSQLText, aFileName and aConnectionString are written as ANSI strings, so
        ''' characters outside the ANSI code page may be lost or replaced. Changing the encoding of
        ''' any field needs the same change on the server side, because reader and writer must
        ''' agree.
        ''' </summary>
        Public Overridable Function BeginCompressDataToFile(ByVal aSQLText As String, ByVal aFileName As String, ByVal aConnectionString As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCompressDataToFile
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CompressDataToFile")
            __Message.WriteUtf8String("aSQLText", aSQLText)
            __Message.WriteAnsiString("aFileName", aFileName)
            __Message.WriteAnsiString("aConnectionString", aConnectionString)
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Returns the Boolean reported by the server for CompressDataToFile. The proxy adds no
        ''' check of its own, so False is handed to the caller as is.
        ''' </summary>
        Public Overridable Function EndCompressDataToFile(ByVal __AsyncResult As System.IAsyncResult) As System.Boolean Implements ISmartIMSService_Async.EndCompressDataToFile
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            ' ReadBoolean looks the value up by the key "Result", which every End method in this
            ' class uses for its reply.
            Dim loc_Result As System.Boolean = __Message.ReadBoolean("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Same shape as BeginCompressDataToFile, with one extra ANSI field, aFileSource, written
        ''' between aFileName and aConnectionString. The field names and order here must agree with
        ''' what the server reads.
        ''' </summary>
        Public Overridable Function BeginCompressDataToRecord(ByVal aSQLText As String, ByVal aFileName As String, ByVal aFileSource As String, ByVal aConnectionString As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCompressDataToRecord
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CompressDataToRecord")
            __Message.WriteUtf8String("aSQLText", aSQLText)
            __Message.WriteAnsiString("aFileName", aFileName)
            __Message.WriteAnsiString("aFileSource", aFileSource)
            __Message.WriteAnsiString("aConnectionString", aConnectionString)
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Reads the Boolean outcome of CompressDataToRecord in the same way as
        ''' EndCompressDataToFile, then clears the message.
        ''' </summary>
        Public Overridable Function EndCompressDataToRecord(ByVal __AsyncResult As System.IAsyncResult) As System.Boolean Implements ISmartIMSService_Async.EndCompressDataToRecord
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.Boolean = __Message.ReadBoolean("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Sends only the SQL text, as UTF-8. There is no connection string or record limit, unlike
        ''' the data and compression calls above.
        ''' </summary>
        Public Overridable Function BeginCustomSQLExecuteCommand(ByVal aSQLText As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCustomSQLExecuteCommand
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CustomSQLExecuteCommand")
            __Message.WriteUtf8String("aSQLText", aSQLText)
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The Int32 reply is returned without interpretation; any meaning of particular values is
        ''' defined by the server.
        ''' </summary>
        Public Overridable Function EndCustomSQLExecuteCommand(ByVal __AsyncResult As System.IAsyncResult) As Integer Implements ISmartIMSService_Async.EndCustomSQLExecuteCommand
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As Integer = __Message.ReadInt32("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' A request with no arguments: only the header set by InitializeRequestMessage is sent,
        ''' followed directly by FinalizeMessage.
        ''' </summary>
        Public Overridable Function BeginGetFileList(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginGetFileList
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "GetFileList")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The reply is an array of TFileInfo deserialized through the generic Read. The layout of
        ''' TFileInfo must match the server's definition for the read to succeed.
        ''' </summary>
        Public Overridable Function EndGetFileList(ByVal __AsyncResult As System.IAsyncResult) As TFileInfo() Implements ISmartIMSService_Async.EndGetFileList
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As TFileInfo() = CType(__Message.Read("Result", GetType(TFileInfo()), RemObjects.SDK.StreamingFormat.Default),TFileInfo())
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Asks for a single part of a file. PartNo and PartSize are sent as Int32 with no
        ''' validation, so zero or negative values reach the server unchanged, and how they map to a
        ''' portion of the file is decided there. FileName is written as ANSI.
        ''' </summary>
        Public Overridable Function BeginDownloadFilePart(ByVal FileName As String, ByVal PartNo As Integer, ByVal PartSize As Integer, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginDownloadFilePart
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "DownloadFilePart")
            __Message.WriteAnsiString("FileName", FileName)
            __Message.WriteInt32("PartNo", PartNo)
            __Message.WriteInt32("PartSize", PartSize)
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Uses the same reply handling as EndCustomSQLGetData: a generic Read typed as Binary,
        ''' followed by Clear.
        ''' </summary>
        Public Overridable Function EndDownloadFilePart(ByVal __AsyncResult As System.IAsyncResult) As RemObjects.SDK.Types.Binary Implements ISmartIMSService_Async.EndDownloadFilePart
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As RemObjects.SDK.Types.Binary = CType(__Message.Read("Result", GetType(RemObjects.SDK.Types.Binary), RemObjects.SDK.StreamingFormat.Default),RemObjects.SDK.Types.Binary)
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Requests a whole file in one call, in contrast to BeginDownloadFilePart; the entire
        ''' content comes back as a single Binary from EndDownloadFile.
        ''' </summary>
        Public Overridable Function BeginDownloadFile(ByVal FileName As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginDownloadFile
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "DownloadFile")
            __Message.WriteAnsiString("FileName", FileName)
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Reads the file content as Binary and clears the message, mirroring EndDownloadFilePart.
        ''' </summary>
        Public Overridable Function EndDownloadFile(ByVal __AsyncResult As System.IAsyncResult) As RemObjects.SDK.Types.Binary Implements ISmartIMSService_Async.EndDownloadFile
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As RemObjects.SDK.Types.Binary = CType(__Message.Read("Result", GetType(RemObjects.SDK.Types.Binary), RemObjects.SDK.StreamingFormat.Default),RemObjects.SDK.Types.Binary)
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Sends FileName as ANSI for RemoveFile; the operation returns no value.
        ''' </summary>
        Public Overridable Function BeginRemoveFile(ByVal FileName As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginRemoveFile
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "RemoveFile")
            __Message.WriteAnsiString("FileName", FileName)
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Reads nothing because RemoveFile has no result. It still takes the message from the
        ''' IAsyncResult and clears it, so it should be called to complete every BeginRemoveFile.
        ''' </summary>
        Public Overridable Sub EndRemoveFile(ByVal __AsyncResult As System.IAsyncResult) Implements ISmartIMSService_Async.EndRemoveFile
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            __Message.Clear
        End Sub
        
        ''' <summary>
        ''' Parameterless request for the server's version string.
        ''' </summary>
        Public Overridable Function BeginGetSystemVersion(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginGetSystemVersion
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "GetSystemVersion")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The version is read as a wide string, whereas the license and provider strings below are
        ''' read as ANSI. Each reader must match how the server writes that result, or the reply is
        ''' misread.
        ''' </summary>
        Public Overridable Function EndGetSystemVersion(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndGetSystemVersion
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadWideString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' From here on, every Check pair takes no arguments: each Begin sends only the operation
        ''' name, and the matching End differs only in the type it reads (Boolean, Int32, DateTime
        ''' or ANSI string).
        ''' </summary>
        Public Overridable Function BeginCheckProductIsActivate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductIsActivate
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductIsActivate")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Returns the activation flag exactly as the server reports it.
        ''' </summary>
        Public Overridable Function EndCheckProductIsActivate(ByVal __AsyncResult As System.IAsyncResult) As System.Boolean Implements ISmartIMSService_Async.EndCheckProductIsActivate
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.Boolean = __Message.ReadBoolean("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckProductRegisteredToCompanyName(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductRegisteredToCompanyName
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductRegisteredToCompanyName")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The company name arrives as an ANSI string; see the note at EndGetSystemVersion on
        ''' matching readers.
        ''' </summary>
        Public Overridable Function EndCheckProductRegisteredToCompanyName(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckProductRegisteredToCompanyName
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckProductRegisteredToCompanyROC(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductRegisteredToCompanyROC
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductRegisteredToCompanyROC")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Same ANSI string read as EndCheckProductRegisteredToCompanyName, for the
        ''' CheckProductRegisteredToCompanyROC operation.
        ''' </summary>
        Public Overridable Function EndCheckProductRegisteredToCompanyROC(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckProductRegisteredToCompanyROC
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckProductSerialKey(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductSerialKey
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductSerialKey")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The serial key is returned as an ANSI string, with no processing on the client side.
        ''' </summary>
        Public Overridable Function EndCheckProductSerialKey(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckProductSerialKey
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckProductActivationDate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductActivationDate
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductActivationDate")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' ReadDateTime yields the activation date. No time-zone adjustment is applied here; the
        ''' value is passed on exactly as read.
        ''' </summary>
        Public Overridable Function EndCheckProductActivationDate(ByVal __AsyncResult As System.IAsyncResult) As System.DateTime Implements ISmartIMSService_Async.EndCheckProductActivationDate
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.DateTime = __Message.ReadDateTime("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckProductExpiryDate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductExpiryDate
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductExpiryDate")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The expiry date is read the same way as the activation date. Comparing it with the
        ''' current date is not done in this proxy.
        ''' </summary>
        Public Overridable Function EndCheckProductExpiryDate(ByVal __AsyncResult As System.IAsyncResult) As System.DateTime Implements ISmartIMSService_Async.EndCheckProductExpiryDate
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.DateTime = __Message.ReadDateTime("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' This is a separate remote call from BeginCheckProductExpiryDate, so the expiry verdict
        ''' comes from the server rather than being computed from the date the client received.
        ''' </summary>
        Public Overridable Function BeginCheckProductIsExpired(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductIsExpired
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductIsExpired")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Returns the server's verdict directly.
        ''' </summary>
        Public Overridable Function EndCheckProductIsExpired(ByVal __AsyncResult As System.IAsyncResult) As System.Boolean Implements ISmartIMSService_Async.EndCheckProductIsExpired
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.Boolean = __Message.ReadBoolean("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckProductLicenseType(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductLicenseType
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductLicenseType")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The license type comes back as text (an ANSI string), not as an enumeration, so callers
        ''' have to compare strings.
        ''' </summary>
        Public Overridable Function EndCheckProductLicenseType(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckProductLicenseType
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckProductLicenseUserCount(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductLicenseUserCount
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductLicenseUserCount")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Int32 count from the server. This is a different operation from CheckLicenseUserCount
        ''' further down, although both return Int32.
        ''' </summary>
        Public Overridable Function EndCheckProductLicenseUserCount(ByVal __AsyncResult As System.IAsyncResult) As Integer Implements ISmartIMSService_Async.EndCheckProductLicenseUserCount
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As Integer = __Message.ReadInt32("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Operation names containing underscores, such as
        ''' "CheckProductAllow_Business_Intelligence", are sent verbatim and must match the server's
        ''' spelling character for character.
        ''' </summary>
        Public Overridable Function BeginCheckProductAllow_Business_Intelligence(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductAllow_Business_Intelligence
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductAllow_Business_Intelligence")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The feature flag is read as a Boolean and returned unchanged.
        ''' </summary>
        Public Overridable Function EndCheckProductAllow_Business_Intelligence(ByVal __AsyncResult As System.IAsyncResult) As System.Boolean Implements ISmartIMSService_Async.EndCheckProductAllow_Business_Intelligence
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.Boolean = __Message.ReadBoolean("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Same no-argument pattern as the business-intelligence flag, for the
        ''' CheckProductAllow_Promotion operation.
        ''' </summary>
        Public Overridable Function BeginCheckProductAllow_Promotion(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductAllow_Promotion
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductAllow_Promotion")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The Boolean reply is returned as read; nothing here combines it with the other feature
        ''' flags.
        ''' </summary>
        Public Overridable Function EndCheckProductAllow_Promotion(ByVal __AsyncResult As System.IAsyncResult) As System.Boolean Implements ISmartIMSService_Async.EndCheckProductAllow_Promotion
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.Boolean = __Message.ReadBoolean("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Block-state query whose reply is a Boolean; the date and text of a block come from the
        ''' two calls that follow, each a separate round trip.
        ''' </summary>
        Public Overridable Function BeginCheckProductIsBlock(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductIsBlock
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductIsBlock")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        Public Overridable Function EndCheckProductIsBlock(ByVal __AsyncResult As System.IAsyncResult) As System.Boolean Implements ISmartIMSService_Async.EndCheckProductIsBlock
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.Boolean = __Message.ReadBoolean("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckProductBlockFromDate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductBlockFromDate
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductBlockFromDate")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The date is read with ReadDateTime. The proxy does not check whether a block is in force
        ''' before asking for it.
        ''' </summary>
        Public Overridable Function EndCheckProductBlockFromDate(ByVal __AsyncResult As System.IAsyncResult) As System.DateTime Implements ISmartIMSService_Async.EndCheckProductBlockFromDate
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.DateTime = __Message.ReadDateTime("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckProductBlockMessage(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckProductBlockMessage
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductBlockMessage")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The block message text is read as ANSI.
        ''' </summary>
        Public Overridable Function EndCheckProductBlockMessage(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckProductBlockMessage
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' The Check Cover calls form a second group parallel to the product calls: subscription
        ''' flag, serial key, activation and expiry dates, days to expire, year version and date
        ''' validity.
        ''' </summary>
        Public Overridable Function BeginCheckCoverIsSubscribe(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckCoverIsSubscribe
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverIsSubscribe")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The subscription flag is read as Boolean and returned unchanged.
        ''' </summary>
        Public Overridable Function EndCheckCoverIsSubscribe(ByVal __AsyncResult As System.IAsyncResult) As System.Boolean Implements ISmartIMSService_Async.EndCheckCoverIsSubscribe
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.Boolean = __Message.ReadBoolean("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckCoverSerialKey(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckCoverSerialKey
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverSerialKey")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The cover serial key is read as ANSI, like the product serial key.
        ''' </summary>
        Public Overridable Function EndCheckCoverSerialKey(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckCoverSerialKey
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' The operation here is spelled "CheckCoverActivateDate", not "ActivationDate" as on the
        ''' product side; the string must keep that spelling to reach the server method.
        ''' </summary>
        Public Overridable Function BeginCheckCoverActivateDate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckCoverActivateDate
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverActivateDate")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        Public Overridable Function EndCheckCoverActivateDate(ByVal __AsyncResult As System.IAsyncResult) As System.DateTime Implements ISmartIMSService_Async.EndCheckCoverActivateDate
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.DateTime = __Message.ReadDateTime("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckCoverExpiryDate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckCoverExpiryDate
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverExpiryDate")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Reads the cover expiry as a DateTime, in the same way as EndCheckCoverActivateDate.
        ''' </summary>
        Public Overridable Function EndCheckCoverExpiryDate(ByVal __AsyncResult As System.IAsyncResult) As System.DateTime Implements ISmartIMSService_Async.EndCheckCoverExpiryDate
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.DateTime = __Message.ReadDateTime("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Days to expire are obtained from the server, not derived on the client from the result
        ''' of EndCheckCoverExpiryDate.
        ''' </summary>
        Public Overridable Function BeginCheckCoverDaysToExpire(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckCoverDaysToExpire
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverDaysToExpire")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The Int32 is returned unchanged; a negative value, if the server sends one, is passed
        ''' through as is.
        ''' </summary>
        Public Overridable Function EndCheckCoverDaysToExpire(ByVal __AsyncResult As System.IAsyncResult) As Integer Implements ISmartIMSService_Async.EndCheckCoverDaysToExpire
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As Integer = __Message.ReadInt32("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckCoverYearVersion(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckCoverYearVersion
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverYearVersion")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The year version is an Int32, not a string.
        ''' </summary>
        Public Overridable Function EndCheckCoverYearVersion(ByVal __AsyncResult As System.IAsyncResult) As Integer Implements ISmartIMSService_Async.EndCheckCoverYearVersion
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As Integer = __Message.ReadInt32("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Each service provider detail (name, contact person, telephone, fax, email, web site)
        ''' takes its own round trip, so fetching all six means six Begin/End pairs.
        ''' </summary>
        Public Overridable Function BeginCheckServiceProviderName(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckServiceProviderName
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckServiceProviderName")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Read as ANSI; this applies to every provider detail below as well.
        ''' </summary>
        Public Overridable Function EndCheckServiceProviderName(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckServiceProviderName
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckServiceProviderContactPerson(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckServiceProviderContactPerson
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckServiceProviderContactPerson")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The contact person text is read as ANSI and cleared from the message once it has been
        ''' taken out.
        ''' </summary>
        Public Overridable Function EndCheckServiceProviderContactPerson(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckServiceProviderContactPerson
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckServiceProviderTelephone(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckServiceProviderTelephone
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckServiceProviderTelephone")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The telephone number is returned as a plain ANSI string; the proxy applies no
        ''' formatting.
        ''' </summary>
        Public Overridable Function EndCheckServiceProviderTelephone(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckServiceProviderTelephone
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckServiceProviderFax(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckServiceProviderFax
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckServiceProviderFax")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The fax number is read as ANSI, in the same way as the telephone number.
        ''' </summary>
        Public Overridable Function EndCheckServiceProviderFax(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckServiceProviderFax
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckServiceProviderEmail(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckServiceProviderEmail
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckServiceProviderEmail")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The email address is read as ANSI; there is no validation here.
        ''' </summary>
        Public Overridable Function EndCheckServiceProviderEmail(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckServiceProviderEmail
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        Public Overridable Function BeginCheckServiceProviderWebSite(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckServiceProviderWebSite
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckServiceProviderWebSite")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The provider web site is read as ANSI.
        ''' </summary>
        Public Overridable Function EndCheckServiceProviderWebSite(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckServiceProviderWebSite
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Same no-argument pattern, returning an ANSI string for the CheckSmartAccWebSite
        ''' operation.
        ''' </summary>
        Public Overridable Function BeginCheckSmartAccWebSite(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckSmartAccWebSite
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckSmartAccWebSite")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        Public Overridable Function EndCheckSmartAccWebSite(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartIMSService_Async.EndCheckSmartAccWebSite
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As String = __Message.ReadAnsiString("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Boolean validity check for the cover dates. It is asked of the server rather than
        ''' computed from the dates fetched by the other Cover calls.
        ''' </summary>
        Public Overridable Function BeginCheckCoverDateIsValid(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckCoverDateIsValid
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverDateIsValid")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        Public Overridable Function EndCheckCoverDateIsValid(ByVal __AsyncResult As System.IAsyncResult) As System.Boolean Implements ISmartIMSService_Async.EndCheckCoverDateIsValid
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.Boolean = __Message.ReadBoolean("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Overall license check returning an Int32 code. The meaning of each value is defined by
        ''' the server, not here.
        ''' </summary>
        Public Overridable Function BeginCheckLicense(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckLicense
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckLicense")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' The code is returned as read, with no mapping onto any client-side type.
        ''' </summary>
        Public Overridable Function EndCheckLicense(ByVal __AsyncResult As System.IAsyncResult) As Integer Implements ISmartIMSService_Async.EndCheckLicense
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As Integer = __Message.ReadInt32("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' Separate from CheckProductLicenseUserCount; both send no arguments and read an Int32.
        ''' </summary>
        Public Overridable Function BeginCheckLicenseUserCount(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckLicenseUserCount
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckLicenseUserCount")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        Public Overridable Function EndCheckLicenseUserCount(ByVal __AsyncResult As System.IAsyncResult) As Integer Implements ISmartIMSService_Async.EndCheckLicenseUserCount
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As Integer = __Message.ReadInt32("Result")
            __Message.Clear
            Return loc_Result
        End Function
        
        ''' <summary>
        ''' The last pair has the same shape as the other date queries.
        ''' </summary>
        Public Overridable Function BeginCheckLicenseExpiryDate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSService_Async.BeginCheckLicenseExpiryDate
            Dim __Message As RemObjects.SDK.IMessage = Me.__GetMessage
            __Message.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckLicenseExpiryDate")
            __Message.FinalizeMessage
            Return Me.__ClientChannel.AsyncDispatch(__Message, __Callback, __UserData)
        End Function
        
        ''' <summary>
        ''' Reads the DateTime and clears the message, like every other End method in this class.
        ''' </summary>
        Public Overridable Function EndCheckLicenseExpiryDate(ByVal __AsyncResult As System.IAsyncResult) As System.DateTime Implements ISmartIMSService_Async.EndCheckLicenseExpiryDate
            Dim __Message As RemObjects.SDK.IMessage = CType(__AsyncResult,RemObjects.SDK.IClientAsyncResult).Message
            Dim loc_Result As System.DateTime = __Message.ReadDateTime("Result")
            __Message.Clear
            Return loc_Result
        End Function
    End Class
    
End Namespace
