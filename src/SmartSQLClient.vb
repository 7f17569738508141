Imports System.Data.SqlClient

''' <summary>
''' The local POS database (SmartBizSQL), reached with SqlClient through the saved
''' POSDatabaseConnectionString. Each command opens its own pooled connection.
''' </summary>
Public Class SmartSQLClient

    Private Shared FInstance As SmartSQLClient

    Private ReadOnly FConnectionString As String

    Private Sub New(ByVal connectionString As String)
        FConnectionString = connectionString
    End Sub

    Public Shared Function Instance() As SmartSQLClient
        If FInstance Is Nothing Then ReInitInstance()
        Return FInstance
    End Function

    ''' <summary>Takes the POS connection string from the settings again.</summary>
    Public Shared Sub ReInitInstance()
        FInstance = New SmartSQLClient(SmartClientEmbeddedDB.Instance.POSDatabaseConnectionString)
    End Sub

    ''' <summary>An open connection to the POS database; the caller closes it.</summary>
    Public Function OpenConnection() As SqlConnection
        Dim connection As New SqlConnection(FConnectionString)
        Try
            connection.Open()
        Catch
            connection.Dispose()
            Throw
        End Try
        Return connection
    End Function

    ''' <summary>True when the POS database can be opened.</summary>
    Public Function CheckConnectionIsOpen() As Boolean
        Try
            OpenConnection().Dispose()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Runs cmd on the POS database; the list it returns holds the error, and is empty on success.</summary>
    Public Function ExecuteNonQuery(ByVal cmd As SqlCommand) As SmartAccErrMsgList
        Dim errs As New SmartAccErrMsgList
        If String.IsNullOrWhiteSpace(cmd.CommandText) Then Return errs
        Try
            Using connection As SqlConnection = OpenConnection()
                cmd.Connection = connection
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            errs.Add(ex.Message)
        End Try
        Return errs
    End Function

    ''' <summary>The codes of the POS counters (AcStkCt), comma-separated.</summary>
    Public Function GetPOSCounterDownload() As String
        Return String.Join(",", New SmartSQLClientCommand("Select Code From AcStkCt").ExecuteDataTable().Rows.Cast(Of DataRow).Select(Function(row) row("Code").ToString))
    End Function

    ''' <summary>Reads the POS database's version values (SmartSQLSysParam) into SmartUpdaterInfo.</summary>
    Public Sub GetSmartSQLSysParam()
        Dim row As DataRow = New SmartSQLClientCommand("Select SmartSQLVersion, SmartSQLSocketCompatibleVersion From SmartSQLSysParam").ExecuteDataTable().Rows(0)
        SmartUpdaterInfo.Instance.SmartSQLVersion = row("SmartSQLVersion").ToString
        SmartUpdaterInfo.Instance.SmartSQLSocketCompatibleVersion = row("SmartSQLSocketCompatibleVersion").ToString
    End Sub

    ''' <summary>Reads i-Center's version values (AcSystem) into SmartUpdaterInfo.</summary>
    Public Sub GetiCenterAcSystem()
        Dim errs As New SmartAccErrMsgList
        Dim dt As DataTable = New SmartCommand("Select Version, SocketCompatibleVersion From AcSystem").ExecuteDataTable(errs)
        If errs.Count > 0 Then Throw New InvalidOperationException(errs.Text)
        SmartUpdaterInfo.Instance.iCenterVersion = dt.Rows(0)("Version").ToString
        SmartUpdaterInfo.Instance.iCenterSocketCompatibleVersion = dt.Rows(0)("SocketCompatibleVersion").ToString
    End Sub

End Class
