' Stands in for RemObjects SDK / Data Abstract: the designer's adapter types, the DataTable format
' (Bin2DataStreamer) and the data and login service proxies.
Imports System.ComponentModel
Imports System.Data
Imports RemObjects.SDK
Imports RemObjects.SDK.Types
Imports ParameterDirection = RemObjects.SDK.ParameterDirection

Namespace RemObjects.DataAbstract

    Public Class RequestParameter
        Public Name, TypeName As String
        Public Direction As ParameterDirection
    End Class

    Public Class RequestParameterCollection
        Inherits List(Of RequestParameter)

        Public Overloads Sub Add(aName As String, aTypeName As String, aDirection As ParameterDirection)
            Add(New RequestParameter With {.Name = aName, .TypeName = aTypeName, .Direction = aDirection})
        End Sub
    End Class

    ''' <summary>Describes one remote call of a RemoteDataAdapter (method and parameter names).</summary>
    Public Class RemoteRequest
        Public Property MethodName As String
        Public ReadOnly Property Parameters As New RequestParameterCollection()
        Public Property OutgoingTableNamesParameter As String
        Public Property IncomingDataParameter As String
        Public Property OutgoingDeltaParameter As String
        Public Property IncomingDeltaParameter As String
        Public Property IncomingSchemaParameter As String
    End Class

    Public MustInherit Class DataStreamer
        Inherits Component

        Protected Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
    End Class

    ''' <summary>The one format for a DataTable inside a Binary: DataTable XML with its schema
    ''' (column names and types); a null is an absent element. A table without a name travels as NoName.</summary>
    Public Class Bin2DataStreamer
        Inherits DataStreamer

        Private Const NoName As String = "NoName__"

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property SendReducedDelta As Boolean

        Public Shared Function WriteDataTable(table As DataTable) As Binary
            Dim data As New Binary()
            Dim name = table.TableName
            If name = "" Then table.TableName = NoName
            Try
                table.WriteXml(data, XmlWriteMode.WriteSchema)
            Finally
                table.TableName = name
            End Try
            data.Position = 0
            Return data
        End Function

        Public Shared Function ReadDataTable(data As Binary) As DataTable
            Dim table As New DataTable()
            data.Position = 0
            table.ReadXml(data)
            If table.TableName = NoName Then table.TableName = ""
            Return table
        End Function
    End Class

    ''' <summary>Holds the designer's settings; it makes no remote call.</summary>
    Public Class RemoteDataAdapter
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property DataRequestCall As New RemoteRequest()
        Public ReadOnly Property DataUpdateCall As New RemoteRequest()
        Public ReadOnly Property SchemaCall As New RemoteRequest()
        Public Property DataStreamer As DataStreamer
        Public Property DynamicSelect As Boolean
        Public Property RemoteService As IRemoteService
        Public Property ScriptProvider As Object

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace RemObjects.DataAbstract.Linq
    ''' <summary>Only makes the namespace exist for the program's Imports lines.</summary>
    Public NotInheritable Class LinqNamespacePlaceholder
    End Class
End Namespace

Namespace RemObjects.DataAbstract.Server

    ''' <summary>
    ''' Carries no fields in this stub, while the library's UserInfo holds session and user details;
    ''' here it travels as a type tag with no payload.
    ''' </summary>
    Public Class UserInfo
        Inherits ComplexType
    End Class

    ''' <summary>
    ''' Declares no members in this stub, while the library's data service interface carries the
    ''' remote data calls such as GetData and UpdateData.
    ''' </summary>
    Public Interface IDataAbstractService
    End Interface

    Public Interface IDataAbstractService_Async
    End Interface

    Public Interface IMultiDbLoginServiceV5
        Function Login(aUserID As String, aPassword As String, aConnectionName As String, ByRef aUserInfo As UserInfo) As Boolean
        Sub Logout()
        Function GetConnectionNames() As String()
    End Interface

    Public Interface IMultiDbLoginServiceV5_Async
    End Interface

    Public MustInherit Class DataAbstractService_Proxy
        Inherits Proxy
        Implements IDataAbstractService
        Public Sub New(aMessage As IMessage, aClientChannel As IClientChannel)
            MyBase.New(aMessage, aClientChannel, Nothing)
        End Sub
        Public Sub New(aMessage As IMessage, aClientChannel As IClientChannel, aOverrideInterfaceName As String)
            MyBase.New(aMessage, aClientChannel, aOverrideInterfaceName)
        End Sub
        Public Sub New(aRemoteService As IRemoteService)
            MyBase.New(aRemoteService, Nothing)
        End Sub
        Public Sub New(aRemoteService As IRemoteService, aOverrideInterfaceName As String)
            MyBase.New(aRemoteService, aOverrideInterfaceName)
        End Sub
    End Class

    Public MustInherit Class DataAbstractService_AsyncProxy
        Inherits Proxy
        Implements IDataAbstractService_Async
        Public Sub New(aMessage As IMessage, aClientChannel As IClientChannel)
            MyBase.New(aMessage, aClientChannel, Nothing)
        End Sub
        Public Sub New(aMessage As IMessage, aClientChannel As IClientChannel, aOverrideInterfaceName As String)
            MyBase.New(aMessage, aClientChannel, aOverrideInterfaceName)
        End Sub
        Public Sub New(aRemoteService As IRemoteService)
            MyBase.New(aRemoteService, Nothing)
        End Sub
        Public Sub New(aRemoteService As IRemoteService, aOverrideInterfaceName As String)
            MyBase.New(aRemoteService, aOverrideInterfaceName)
        End Sub
    End Class

    Public MustInherit Class MultiDbLoginServiceV5_AsyncProxy
        Inherits Proxy
        Implements IMultiDbLoginServiceV5_Async
        Public Sub New(aMessage As IMessage, aClientChannel As IClientChannel)
            MyBase.New(aMessage, aClientChannel, Nothing)
        End Sub
        Public Sub New(aMessage As IMessage, aClientChannel As IClientChannel, aOverrideInterfaceName As String)
            MyBase.New(aMessage, aClientChannel, aOverrideInterfaceName)
        End Sub
        Public Sub New(aRemoteService As IRemoteService)
            MyBase.New(aRemoteService, Nothing)
        End Sub
        Public Sub New(aRemoteService As IRemoteService, aOverrideInterfaceName As String)
            MyBase.New(aRemoteService, aOverrideInterfaceName)
        End Sub
    End Class

    ''' <summary>Login, Logout and GetConnectionNames as messages of the same names (library "DataAbstract").</summary>
    Public MustInherit Class MultiDbLoginServiceV5_Proxy
        Inherits Proxy
        Implements IMultiDbLoginServiceV5
        Public Sub New(aMessage As IMessage, aClientChannel As IClientChannel)
            MyBase.New(aMessage, aClientChannel, Nothing)
        End Sub
        Public Sub New(aMessage As IMessage, aClientChannel As IClientChannel, aOverrideInterfaceName As String)
            MyBase.New(aMessage, aClientChannel, aOverrideInterfaceName)
        End Sub
        Public Sub New(aRemoteService As IRemoteService)
            MyBase.New(aRemoteService, Nothing)
        End Sub
        Public Sub New(aRemoteService As IRemoteService, aOverrideInterfaceName As String)
            MyBase.New(aRemoteService, aOverrideInterfaceName)
        End Sub

        Private Function Send(aMethod As String, ParamArray aNamesAndValues As String()) As IMessage
            Dim m = __GetMessage()
            m.InitializeRequestMessage(__ClientChannel, "DataAbstract", __GetActiveInterfaceName(), aMethod)
            For i = 0 To aNamesAndValues.Length - 1 Step 2
                m.WriteUtf8String(aNamesAndValues(i), aNamesAndValues(i + 1))
            Next
            m.FinalizeMessage()
            __ClientChannel.Dispatch(m)
            Return m
        End Function

        Public Function Login(aUserID As String, aPassword As String, aConnectionName As String, ByRef aUserInfo As UserInfo) As Boolean Implements IMultiDbLoginServiceV5.Login
            Dim m = Send("Login", "aUserID", aUserID, "aPassword", aPassword, "aConnectionName", aConnectionName)
            Login = m.ReadBoolean("Result")
            aUserInfo = DirectCast(m.Read("aUserInfo", GetType(UserInfo), StreamingFormat.Default), UserInfo)
            m.Clear()
        End Function

        Public Sub Logout() Implements IMultiDbLoginServiceV5.Logout
            Send("Logout").Clear()
        End Sub

        Public Function GetConnectionNames() As String() Implements IMultiDbLoginServiceV5.GetConnectionNames
            Dim m = Send("GetConnectionNames")
            GetConnectionNames = DirectCast(m.Read("Result", GetType(String()), StreamingFormat.Default), String())
            m.Clear()
        End Function
    End Class

End Namespace
