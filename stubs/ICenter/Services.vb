' Stands in for the i-Center application server: the login service (SmartMultiDBLoginService) and the
' data service (SmartIMSService), routed on interface and message name. SQL runs through SqlClient on
' the SQL Server stand-in, in the database the session logged in to.
Imports System.Collections.Concurrent
Imports System.Data.SqlClient
Imports RemObjects.DataAbstract
Imports RemObjects.DataAbstract.Server
Imports RemObjects.SDK

Module Services

    Public SqlServer As String
    Public Users As String() = {"ADMIN"}
    Public Databases As String() = {"ICENTER"}
    ''' <summary>Client ID -> the database its Login named.</summary>
    Private ReadOnly Sessions As New ConcurrentDictionary(Of Guid, String)
    Private Const SqlUser As String = "icenter", SqlPassword As String = "icenter"

    Private Function Known(list As String(), name As String) As String
        Return list.FirstOrDefault(Function(x) String.Equals(x, name, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Sub Run(m As BinMessage)
        Select Case m.InterfaceName & "." & m.MessageName
            Case "SmartMultiDBLoginService.Login"
                Dim db = Known(Databases, m.ReadUtf8String("aConnectionName"))
                Dim ok = db IsNot Nothing AndAlso Known(Users, m.ReadUtf8String("aUserID")) IsNot Nothing
                If ok Then Sessions(m.ClientID) = db
                m.InitializeResponseMessage()
                m.WriteBoolean("Result", ok)
                m.Write("aUserInfo", If(ok, New UserInfo(), Nothing))
            Case "SmartMultiDBLoginService.Logout"
                Sessions.TryRemove(m.ClientID, Nothing)
                m.InitializeResponseMessage()
            Case "SmartMultiDBLoginService.GetConnectionNames"
                m.InitializeResponseMessage()
                m.Write("Result", Databases)
            Case "SmartMultiDBLoginService.GetConnectionString"
                Dim db = Known(Databases, m.ReadUtf8String("aConnectionName"))
                If db Is Nothing Then Throw New ArgumentException("Unknown connection name.")
                m.InitializeResponseMessage()
                m.WriteAnsiString("Result", String.Format("MSSQL.NET?Server={0};Database={1};UserID={2};Password={3};", SqlServer, db, SqlUser, SqlPassword))
            Case "SmartIMSService.CustomSQLGetData" ' first result set; the format always carries the schema (aIncludeSchema)
                Dim table As New DataTable()
                Using cmd = Command(m), cn = cmd.Connection
                    Dim max = m.ReadInt32("aMaxRecords")
                    Using da As New SqlDataAdapter(cmd)
                        If max > 0 Then da.Fill(0, max, table) Else da.Fill(table)
                    End Using
                End Using
                m.InitializeResponseMessage()
                m.Write("Result", Bin2DataStreamer.WriteDataTable(table))
            Case "SmartIMSService.CustomSQLExecuteCommand"
                Dim count As Integer
                Using cmd = Command(m), cn = cmd.Connection
                    cn.Open()
                    count = cmd.ExecuteNonQuery()
                End Using
                m.InitializeResponseMessage()
                m.WriteInt32("Result", count)
            Case Else
                Throw New NotSupportedException(String.Format("Unknown method {0}.{1}.", m.InterfaceName, m.MessageName))
        End Select
    End Sub

    ''' <summary>The request's SQL text on a new (pooled) connection to the session's database.</summary>
    Private Function Command(m As BinMessage) As SqlCommand
        Dim db As String = Nothing
        If Not Sessions.TryGetValue(m.ClientID, db) Then Throw New UnauthorizedAccessException("Session could not be found. Please log in again.")
        Dim cs As New SqlConnectionStringBuilder With {.DataSource = SqlServer, .InitialCatalog = db, .UserID = SqlUser, .Password = SqlPassword}
        Return New SqlCommand(m.ReadUtf8String("aSQLText"), New SqlConnection(cs.ConnectionString)) With {.CommandTimeout = 0}
    End Function

End Module
