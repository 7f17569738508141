Imports System.Data.SqlClient

''' <summary>
''' SQL with SmartCommand's @Name#x placeholders, run on the local POS database: each placeholder becomes
''' an SqlClient parameter holding its value.
''' </summary>
Public Class SmartSQLClientCommand
    Inherits SmartCommand

    Public Sub New(ByVal sql As String)
        MyBase.New(sql)
    End Sub

    Private Function CreateCommand() As SqlCommand
        Dim cmd As New SqlCommand With {.CommandTimeout = 600}
        cmd.CommandText = Substitute(SQL, Function(name, tag, value)
                                              Dim parameter As String = "@" & name.ToLowerInvariant
                                              If Not cmd.Parameters.Contains(parameter) Then cmd.Parameters.AddWithValue(parameter, If(value, DBNull.Value))
                                              Return parameter
                                          End Function)
        Return cmd
    End Function

    ''' <summary>The rows of the SQL; throws when it fails.</summary>
    Public Overloads Function ExecuteDataTable() As DataTable
        Dim dt As New DataTable
        ' OpenConnection returns the connection already open, so Fill leaves it open, and Using
        ' closes it with the command and adapter.
        Using connection As SqlConnection = SmartSQLClient.Instance.OpenConnection(), cmd As SqlCommand = CreateCommand(), adapter As New SqlDataAdapter(cmd)
            cmd.Connection = connection
            adapter.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' A failure, even a failed open, becomes a message in errs plus an empty table, so callers
    ''' check errs rather than the row count.
    ''' </summary>
    Public Overrides Function ExecuteDataTable(ByVal errs As SmartAccErrMsgList) As DataTable
        Try
            Return ExecuteDataTable()
        Catch ex As Exception
            errs.Add(ex.Message)
            Return New DataTable
        End Try
    End Function

    Public Overrides Sub ExecuteNonQueryCommand(ByVal errs As SmartAccErrMsgList)
        ' An empty CommandText is not run and adds no error.
        errs.AddRange(SmartSQLClient.Instance.ExecuteNonQuery(CreateCommand()))
    End Sub

End Class
