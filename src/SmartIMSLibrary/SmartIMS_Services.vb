' Client-side stubs that turn calls on ISmartIMSService and ISmartMultiDBLoginService into
' RemObjects SDK request messages and return the values the server sends back. Each remote method
' follows one fixed sequence: take a message from __GetMessage, initialize it with the library
' name "SmartIMSLibrary", the active interface name and the operation name, write the arguments by
' name, finalize, dispatch through __ClientChannel, read the field named "Result" when there is
' one, then clear the message. Both proxy classes get channel and message handling from Data
' Abstract base proxies and add only their interface name and their own operations. The two Co
' classes are factories that build a proxy and return it typed as its interface.
Imports RemObjects.SDK


Namespace SmartIMSLibrary

''' <summary>
''' Proxy for the main service; it does no work locally, so every value it returns is whatever the
''' server wrote into the reply, and any validation happens on the server side.
''' </summary>
Public Class SmartIMSService_Proxy
    Inherits RemObjects.DataAbstract.Server.DataAbstractService_Proxy
    Implements ISmartIMSService

#Region "Constructors"
    ''' <summary>
    ''' Builds the proxy from an explicit message format and client channel; the base class keeps
    ''' both, and they are what __GetMessage and __ClientChannel hand back in each call below.
    ''' </summary>
    Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel)
        MyBase.New(aMessage, aClientChannel)
    End Sub

    ''' <summary>
    ''' Same as the two-argument form, but the given name is sent instead of the default from
    ''' __GetInterfaceName, so one proxy class can address a service published under another name.
    ''' </summary>
    Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel, ByVal aOverrideInterfaceName As String)
        MyBase.New(aMessage, aClientChannel, aOverrideInterfaceName)
    End Sub

    ''' <summary>
    ''' Builds the proxy from an existing remote service object, which supplies the message and
    ''' channel the calls below use.
    ''' </summary>
    Public Sub New(ByVal aRemoteService As IRemoteService)
        MyBase.New(aRemoteService)
    End Sub

    ''' <summary>
    ''' Remote-service form with an interface name that replaces the default sent in each request.
    ''' </summary>
    Public Sub New(ByVal aRemoteService As IRemoteService, ByVal aOverrideInterfaceName As String)
        MyBase.New(aRemoteService, aOverrideInterfaceName)
    End Sub
#End Region

#Region "ISmartIMSService"
    ''' <summary>
    ''' Default interface name placed in each request; the calls below pass
    ''' __GetActiveInterfaceName, so an override given to a constructor takes its place.
    ''' </summary>
    Protected Overrides Function __GetInterfaceName() As String
        Return "SmartIMSService"
    End Function

    ''' <summary>
    ''' Sends free SQL text with a schema flag and a record limit and returns the server's answer as
    ''' an opaque Binary blob; the proxy does not parse it, so the caller must know the server's
    ''' encoding of the result.
    ''' </summary>
    Public Overridable Function CustomSQLGetData(ByVal aSQLText As [String], ByVal aIncludeSchema As [Boolean], ByVal aMaxRecords As Integer) As Types.Binary Implements ISmartIMSService.CustomSQLGetData
        Dim lReqMsg As IMessage = Me.__GetMessage()
        ' The library, interface and operation strings are how the server finds the handler, so
        ' they must match the server's names exactly; renaming this method does not change what is
        ' called remotely.
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CustomSQLGetData")
        ' SQL text goes as UTF-8, so non-ANSI characters in literals or identifiers reach the
        ' server intact, unlike the ANSI-encoded fields used for file names elsewhere.
        lReqMsg.WriteUtf8String("aSQLText", aSQLText)
        lReqMsg.WriteBoolean("aIncludeSchema", aIncludeSchema)
        ' The limit travels as a plain Int32; any meaning for zero or negative values is decided
        ' by the server, not here.
        lReqMsg.WriteInt32("aMaxRecords", aMaxRecords)
        ' FinalizeMessage must come after the last Write and before Dispatch; fields written after
        ' it would not be part of the request.
        lReqMsg.FinalizeMessage()
        ' Dispatch sends the request and the code then reads the reply from this same message
        ' object, so the call waits for the server's answer and a transport or server error
        ' surfaces here as an exception.
        Me.__ClientChannel.Dispatch(lReqMsg)

        ' Complex results use the generic Read with a target type, and DirectCast then only
        ' retypes the returned object.
        Dim __Result As Types.Binary = DirectCast(lReqMsg.Read("Result", GetType(Types.Binary), StreamingFormat.Default), Types.Binary)
        ' Clearing comes only after the result has been read, because it empties the message that
        ' holds the reply.
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Asks the server to run the SQL against the given connection string and write the output to a
    ''' file, returning the server's Boolean success flag.
    ''' </summary>
    Public Overridable Function CompressDataToFile(ByVal aSQLText As [String], ByVal aFileName As [String], ByVal aConnectionString As [String]) As [Boolean] Implements ISmartIMSService.CompressDataToFile
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CompressDataToFile")
        lReqMsg.WriteUtf8String("aSQLText", aSQLText)
        ' File name and connection string go as ANSI strings, so they should use only characters
        ' the ANSI encoding can carry.
        lReqMsg.WriteAnsiString("aFileName", aFileName)
        lReqMsg.WriteAnsiString("aConnectionString", aConnectionString)
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Boolean = CBool(lReqMsg.ReadBoolean("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Like CompressDataToFile with an extra aFileSource field; fields are written in the parameter
    ''' order, which the server's reader expects.
    ''' </summary>
    Public Overridable Function CompressDataToRecord(ByVal aSQLText As [String], ByVal aFileName As [String], ByVal aFileSource As [String], ByVal aConnectionString As [String]) As [Boolean] Implements ISmartIMSService.CompressDataToRecord
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CompressDataToRecord")
        lReqMsg.WriteUtf8String("aSQLText", aSQLText)
        lReqMsg.WriteAnsiString("aFileName", aFileName)
        lReqMsg.WriteAnsiString("aFileSource", aFileSource)
        lReqMsg.WriteAnsiString("aConnectionString", aConnectionString)
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Boolean = CBool(lReqMsg.ReadBoolean("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Runs a non-query SQL command on the server and returns the Int32 the server writes, read
    ''' directly with ReadInt32.
    ''' </summary>
    Public Overridable Function CustomSQLExecuteCommand(ByVal aSQLText As [String]) As Integer Implements ISmartIMSService.CustomSQLExecuteCommand
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CustomSQLExecuteCommand")
        lReqMsg.WriteUtf8String("aSQLText", aSQLText)
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Integer = CInt(lReqMsg.ReadInt32("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Takes no arguments, so only the header fields are sent; the reply is read as a TFileInfo
    ''' array through the typed Read call.
    ''' </summary>
    Public Overridable Function GetFileList() As TFileInfo() Implements ISmartIMSService.GetFileList
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "GetFileList")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As TFileInfo() = DirectCast(lReqMsg.Read("Result", GetType(TFileInfo()), StreamingFormat.Default), TFileInfo())
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Fetches one piece of a server file; PartNo and PartSize are passed through unchanged, for
    ''' example PartNo 3 with PartSize 65536 goes over as exactly those two Int32 values, and how
    ''' they map to a byte range is decided on the server.
    ''' </summary>
    Public Overridable Function DownloadFilePart(ByVal FileName As String, ByVal PartNo As Integer, ByVal PartSize As Integer) As RemObjects.SDK.Types.Binary Implements ISmartIMSService.DownloadFilePart
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "DownloadFilePart")
        ' The file name is written as ANSI, unlike the UTF-8 SQL text in the query methods.
        lReqMsg.WriteAnsiString("FileName", FileName)
        lReqMsg.WriteInt32("PartNo", PartNo)
        lReqMsg.WriteInt32("PartSize", PartSize)
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As RemObjects.SDK.Types.Binary = DirectCast(lReqMsg.Read("Result", GetType(RemObjects.SDK.Types.Binary), StreamingFormat.Default), RemObjects.SDK.Types.Binary)
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Returns the whole file as a single Binary, so the full content is held in memory in one
    ''' reply; DownloadFilePart is the piece-by-piece alternative.
    ''' </summary>
    Public Overridable Function DownloadFile(ByVal FileName As String) As RemObjects.SDK.Types.Binary Implements ISmartIMSService.DownloadFile
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "DownloadFile")
        lReqMsg.WriteAnsiString("FileName", FileName)
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As RemObjects.SDK.Types.Binary = DirectCast(lReqMsg.Read("Result", GetType(RemObjects.SDK.Types.Binary), StreamingFormat.Default), RemObjects.SDK.Types.Binary)
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Has no return value, so nothing is read after Dispatch, but the message is still cleared; a
    ''' server-side failure can reach the caller only as an exception from Dispatch.
    ''' </summary>
    Public Overridable Sub RemoveFile(ByVal FileName As String) Implements ISmartIMSService.RemoveFile
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "RemoveFile")
        lReqMsg.WriteAnsiString("FileName", FileName)
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        lReqMsg.Clear()

    End Sub
    ''' <summary>
    ''' Parameterless call returning the server's version text.
    ''' </summary>
    Public Overridable Function GetSystemVersion() As String Implements ISmartIMSService.GetSystemVersion
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "GetSystemVersion")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        ' This result is read with ReadWideString, while the other string results here use
        ' ReadAnsiString; the read method must match how the server writes the field.
        Dim __Result As String = CStr(lReqMsg.ReadWideString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' First of the parameterless status queries; each sends only the operation name and reads one
    ''' typed Result field.
    ''' </summary>
    Public Overridable Function CheckProductIsActivate() As Boolean Implements ISmartIMSService.CheckProductIsActivate
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductIsActivate")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Boolean = CBool(lReqMsg.ReadBoolean("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Returns the server's string as ANSI text, so characters outside the ANSI range are not
    ''' guaranteed to arrive as written.
    ''' </summary>
    Public Overridable Function CheckProductRegisteredToCompanyName() As String Implements ISmartIMSService.CheckProductRegisteredToCompanyName
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductRegisteredToCompanyName")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Same pattern as the company-name query, with its own operation name.
    ''' </summary>
    Public Overridable Function CheckProductRegisteredToCompanyROC() As String Implements ISmartIMSService.CheckProductRegisteredToCompanyROC
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductRegisteredToCompanyROC")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Parameterless string query; the proxy only relays the server's value.
    ''' </summary>
    Public Overridable Function CheckProductSerialKey() As String Implements ISmartIMSService.CheckProductSerialKey
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductSerialKey")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Dates come back through ReadDateTime; DirectCast just unboxes the value the message returns.
    ''' </summary>
    Public Overridable Function CheckProductActivationDate() As DateTime Implements ISmartIMSService.CheckProductActivationDate
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductActivationDate")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As DateTime = DirectCast(lReqMsg.ReadDateTime("Result"), DateTime)
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Date query with the same pattern as the activation date.
    ''' </summary>
    Public Overridable Function CheckProductExpiryDate() As DateTime Implements ISmartIMSService.CheckProductExpiryDate
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductExpiryDate")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As DateTime = DirectCast(lReqMsg.ReadDateTime("Result"), DateTime)
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Boolean query; the proxy does no date comparison itself, so this flag and the expiry date
    ''' come from separate calls and are only consistent if the server makes them so.
    ''' </summary>
    Public Overridable Function CheckProductIsExpired() As Boolean Implements ISmartIMSService.CheckProductIsExpired
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductIsExpired")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Boolean = CBool(lReqMsg.ReadBoolean("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Returns the server's license type text unchanged.
    ''' </summary>
    Public Overridable Function CheckProductLicenseType() As String Implements ISmartIMSService.CheckProductLicenseType
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductLicenseType")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Int32 result relayed as returned; the proxy applies no range check.
    ''' </summary>
    Public Overridable Function CheckProductLicenseUserCount() As Integer Implements ISmartIMSService.CheckProductLicenseUserCount
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductLicenseUserCount")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Integer = CInt(lReqMsg.ReadInt32("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Boolean feature flag read straight from the reply.
    ''' </summary>
    Public Overridable Function CheckProductAllow_Business_Intelligence() As Boolean Implements ISmartIMSService.CheckProductAllow_Business_Intelligence
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductAllow_Business_Intelligence")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Boolean = CBool(lReqMsg.ReadBoolean("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Boolean feature flag with the same shape as the one above.
    ''' </summary>
    Public Overridable Function CheckProductAllow_Promotion() As Boolean Implements ISmartIMSService.CheckProductAllow_Promotion
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductAllow_Promotion")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Boolean = CBool(lReqMsg.ReadBoolean("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Boolean block status; the start date and message of a block are fetched by the two calls
    ''' that follow.
    ''' </summary>
    Public Overridable Function CheckProductIsBlock() As Boolean Implements ISmartIMSService.CheckProductIsBlock
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductIsBlock")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Boolean = CBool(lReqMsg.ReadBoolean("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Date read the same way as the other date queries.
    ''' </summary>
    Public Overridable Function CheckProductBlockFromDate() As DateTime Implements ISmartIMSService.CheckProductBlockFromDate
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductBlockFromDate")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As DateTime = DirectCast(lReqMsg.ReadDateTime("Result"), DateTime)
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' ANSI string read like the other text queries.
    ''' </summary>
    Public Overridable Function CheckProductBlockMessage() As String Implements ISmartIMSService.CheckProductBlockMessage
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckProductBlockMessage")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Start of the cover queries, all parameterless and each a separate round trip to the server.
    ''' </summary>
    Public Overridable Function CheckCoverIsSubscribe() As Boolean Implements ISmartIMSService.CheckCoverIsSubscribe
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverIsSubscribe")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Boolean = CBool(lReqMsg.ReadBoolean("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Relays the server's string with no local handling.
    ''' </summary>
    Public Overridable Function CheckCoverSerialKey() As String Implements ISmartIMSService.CheckCoverSerialKey
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverSerialKey")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Date relayed with no local handling.
    ''' </summary>
    Public Overridable Function CheckCoverActivateDate() As DateTime Implements ISmartIMSService.CheckCoverActivateDate
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverActivateDate")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As DateTime = DirectCast(lReqMsg.ReadDateTime("Result"), DateTime)
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Date relayed with no local handling.
    ''' </summary>
    Public Overridable Function CheckCoverExpiryDate() As DateTime Implements ISmartIMSService.CheckCoverExpiryDate
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverExpiryDate")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As DateTime = DirectCast(lReqMsg.ReadDateTime("Result"), DateTime)
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' The day count is computed by the server and only read here as Int32; the proxy does not
    ''' derive it from the expiry date.
    ''' </summary>
    Public Overridable Function CheckCoverDaysToExpire() As Integer Implements ISmartIMSService.CheckCoverDaysToExpire
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverDaysToExpire")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Integer = CInt(lReqMsg.ReadInt32("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Int32 relayed with no local handling.
    ''' </summary>
    Public Overridable Function CheckCoverYearVersion() As Integer Implements ISmartIMSService.CheckCoverYearVersion
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverYearVersion")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Integer = CInt(lReqMsg.ReadInt32("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Start of the service-provider text queries, each returning one ANSI string from its own
    ''' operation.
    ''' </summary>
    Public Overridable Function CheckServiceProviderName() As String Implements ISmartIMSService.CheckServiceProviderName
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckServiceProviderName")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Same single-string pattern as the query above.
    ''' </summary>
    Public Overridable Function CheckServiceProviderContactPerson() As String Implements ISmartIMSService.CheckServiceProviderContactPerson
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckServiceProviderContactPerson")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Same single-string pattern, under its own operation name.
    ''' </summary>
    Public Overridable Function CheckServiceProviderTelephone() As String Implements ISmartIMSService.CheckServiceProviderTelephone
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckServiceProviderTelephone")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Same single-string pattern, under its own operation name.
    ''' </summary>
    Public Overridable Function CheckServiceProviderFax() As String Implements ISmartIMSService.CheckServiceProviderFax
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckServiceProviderFax")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Same single-string pattern, under its own operation name.
    ''' </summary>
    Public Overridable Function CheckServiceProviderEmail() As String Implements ISmartIMSService.CheckServiceProviderEmail
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckServiceProviderEmail")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Same single-string pattern, under its own operation name.
    ''' </summary>
    Public Overridable Function CheckServiceProviderWebSite() As String Implements ISmartIMSService.CheckServiceProviderWebSite
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckServiceProviderWebSite")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' The method name, the interface member it implements and the operation string sent all
    ''' differ; the server is reached by the string in InitializeRequestMessage, so that string must
    ''' stay in line with the server regardless of either name.
    ''' </summary>
    Public Overridable Function CheckEldeNixWebSite() As String Implements ISmartIMSService.CheckSmartAccWebSite
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckEldeNixWebSite")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As String = CStr(lReqMsg.ReadAnsiString("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Boolean relayed from the server with no local date check.
    ''' </summary>
    Public Overridable Function CheckCoverDateIsValid() As Boolean Implements ISmartIMSService.CheckCoverDateIsValid
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckCoverDateIsValid")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Boolean = CBool(lReqMsg.ReadBoolean("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Returns an Int32 whose meaning is set by the server; the proxy does not interpret it.
    ''' </summary>
    Public Overridable Function CheckLicense() As Integer Implements ISmartIMSService.CheckLicense
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckLicense")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Integer = CInt(lReqMsg.ReadInt32("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Int32 relayed as returned.
    ''' </summary>
    Public Overridable Function CheckLicenseUserCount() As Integer Implements ISmartIMSService.CheckLicenseUserCount
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckLicenseUserCount")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As Integer = CInt(lReqMsg.ReadInt32("Result"))
        lReqMsg.Clear()

        Return __Result
    End Function
    ''' <summary>
    ''' Date read with ReadDateTime like the other date queries.
    ''' </summary>
    Public Overridable Function CheckLicenseExpiryDate() As DateTime Implements ISmartIMSService.CheckLicenseExpiryDate
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "CheckLicenseExpiryDate")
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)

        Dim __Result As DateTime = DirectCast(lReqMsg.ReadDateTime("Result"), DateTime)
        lReqMsg.Clear()

        Return __Result
    End Function
#End Region

End Class

''' <summary>
''' Factory that hides the proxy class behind the ISmartIMSService interface, so callers depend only
''' on the interface.
''' </summary>
Public Class CoSmartIMSService

#Region "Constructors"
    ''' <summary>
    ''' The proxy uses the default interface name; the constructors that override it are not
    ''' reachable through this factory.
    ''' </summary>
    Public Shared Function Create(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel) As ISmartIMSService
        Return New SmartIMSService_Proxy(aMessage, aClientChannel)
    End Function

    ''' <summary>
    ''' Remote-service form of the factory, also with the default interface name.
    ''' </summary>
    Public Shared Function Create(ByVal aRemoteService As IRemoteService) As ISmartIMSService
        Return New SmartIMSService_Proxy(aRemoteService)
    End Function
#End Region

End Class

'-----------------------
'Proxy for MultiDbLoginService
'-----------------------
Public Class SmartMultiDBLoginService_Proxy
    Inherits RemObjects.DataAbstract.Server.MultiDbLoginServiceV5_Proxy
    Implements ISmartMultiDBLoginService
#Region "Constructors"
    ''' <summary>
    ''' Proxy for the login service, which gets the base multi-database login operations from the
    ''' parent class and adds GetConnectionString.
    ''' </summary>
    Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel)
        MyBase.New(aMessage, aClientChannel)
    End Sub

    ''' <summary>
    ''' Lets the request carry a different interface name than the default below.
    ''' </summary>
    Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel, ByVal aOverrideInterfaceName As String)
        MyBase.New(aMessage, aClientChannel, aOverrideInterfaceName)
    End Sub

    ''' <summary>
    ''' Builds the proxy from an existing remote service object.
    ''' </summary>
    Public Sub New(ByVal aRemoteService As IRemoteService)
        MyBase.New(aRemoteService)
    End Sub

    ''' <summary>
    ''' Remote-service form with an interface name that replaces the default.
    ''' </summary>
    Public Sub New(ByVal aRemoteService As IRemoteService, ByVal aOverrideInterfaceName As String)
        MyBase.New(aRemoteService, aOverrideInterfaceName)
    End Sub
#End Region
    ''' <summary>
    ''' Default interface name for login requests; like the main proxy, requests send
    ''' __GetActiveInterfaceName, which a constructor can override.
    ''' </summary>
    Protected Overrides Function __GetInterfaceName() As String
        Return "SmartMultiDBLoginService"
    End Function

    ''' <summary>
    ''' Asks the server for the connection string stored under the given name and returns it as
    ''' text.
    ''' </summary>
    Public Overridable Function GetConnectionString(ByVal aConnectionName As String) As String Implements ISmartMultiDBLoginService.GetConnectionString
        Dim lReqMsg As IMessage = Me.__GetMessage()
        lReqMsg.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName, "GetConnectionString")
        ' The name is written as UTF-8, while the reply below is read as ANSI.
        lReqMsg.WriteUtf8String("aConnectionName", aConnectionName)
        lReqMsg.FinalizeMessage()
        Me.__ClientChannel.Dispatch(lReqMsg)
        ' ReadAnsiString already yields a string, so no conversion is applied here, unlike the
        ' CStr calls in the main proxy.
        Dim __Result As String = lReqMsg.ReadAnsiString("Result")
        lReqMsg.Clear()

        Return __Result
    End Function
End Class

''' <summary>
''' Factory returning the login proxy typed as ISmartMultiDBLoginService.
''' </summary>
Public Class CoSmartMultiDBLoginService

#Region "Constructors"
    ''' <summary>
    ''' Builds the proxy from a message and channel with the default interface name.
    ''' </summary>
    Public Shared Function Create(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel) As ISmartMultiDBLoginService
        Return New SmartMultiDBLoginService_Proxy(aMessage, aClientChannel)
    End Function

    ''' <summary>
    ''' Builds the proxy from a remote service object with the default interface name.
    ''' </summary>
    Public Shared Function Create(ByVal aRemoteService As IRemoteService) As ISmartMultiDBLoginService
        Return New SmartMultiDBLoginService_Proxy(aRemoteService)
    End Function
#End Region

End Class


End Namespace
