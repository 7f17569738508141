' Stands in for the maker's SmartAccLibrary, which can't be had: SmartCommand, SQL with @Name#x placeholders
' (x = s text, n number, t date and time, d date) run on the i-Center server through the program's
' SmartConnectionLib session (SmartIMSService.CustomSQLGetData / CustomSQLExecuteCommand).
' Names match without case; every occurrence is filled; a value that is Nothing, DBNull or never set is NULL.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports RemObjects.DataAbstract

Namespace Global.SmartAccLibrary

    Public Class SmartCommand

        Private Shared ReadOnly Placeholder As New Regex("@(\w+)#([a-zA-Z])")
        Private ReadOnly FValues As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public Property SQL As String

        Public Sub New(ByVal sql As String)
            Me.SQL = sql
        End Sub

        Public Sub SetParameter(ByVal name As String, ByVal value As Object)
            FValues(name) = value
        End Sub

        ''' <summary>
        ''' Replaces each placeholder of sql in one pass by what render returns for its name, its type letter
        ''' (lower case) and its value, made plain by PlainValue.
        ''' </summary>
        Protected Function Substitute(ByVal sql As String, ByVal render As Func(Of String, Char, Object, String)) As String
            Return Placeholder.Replace(If(sql, ""), Function(m)
                                                        Dim value As Object = Nothing
                                                        Dim tag As Char = Char.ToLowerInvariant(m.Groups(2).Value(0))
                                                        FValues.TryGetValue(m.Groups(1).Value, value)
                                                        Return render(m.Groups(1).Value, tag, PlainValue(tag, value))
                                                    End Function)
        End Function

        ''' <summary>
        ''' The value as the type letter wants it: Nothing for NULL (Nothing, DBNull, or "" for a number or a
        ''' date), a Decimal for n, a Date for t and d (text is read in the current culture), text for s.
        ''' </summary>
        Private Shared Function PlainValue(ByVal tag As Char, ByVal value As Object) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            Select Case tag
                Case "n"c
                    If TypeOf value Is String Then
                        If CStr(value).Trim = "" Then Return Nothing
                        Return Decimal.Parse(CStr(value), NumberStyles.Any, CultureInfo.CurrentCulture)
                    End If
                    Return Convert.ToDecimal(value)
                Case "t"c, "d"c
                    If TypeOf value Is String AndAlso CStr(value).Trim = "" Then Return Nothing
                    Dim d As Date = CDate(value)
                    Return If(tag = "d"c, d.Date, d)
                Case Else
                    Return value.ToString
            End Select
        End Function

        ''' <summary>The SQL with every value written in as a T-SQL literal; nothing is run.</summary>
        Public Function GenerateScript(ByVal sql As String) As String
            Return Substitute(sql, Function(name, tag, value)
                                       If value Is Nothing Then Return "NULL"
                                       If TypeOf value Is Decimal Then Return CDec(value).ToString(CultureInfo.InvariantCulture)
                                       If TypeOf value Is Date Then Return "'" & CDate(value).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture) & "'"
                                       Return "N'" & CStr(value).Replace("'", "''") & "'"
                                   End Function)
        End Function

        ''' <summary>The rows of the SQL run on i-Center; an empty table, and the error in errs, when it fails.</summary>
        Public Overridable Function ExecuteDataTable(ByVal errs As SmartAccErrMsgList) As DataTable
            Try
                Return Bin2DataStreamer.ReadDataTable(Global.SmartIMSSQLClientSocket.SmartConnectionLib.Instance.SmartIMSService.CustomSQLGetData(GenerateScript(SQL), True, -1))
            Catch ex As Exception
                errs.Add(ex.Message)
                Return New DataTable
            End Try
        End Function

        ''' <summary>Runs the SQL on i-Center; an empty SQL does nothing; an error goes into errs.</summary>
        Public Overridable Sub ExecuteNonQueryCommand(ByVal errs As SmartAccErrMsgList)
            Dim script As String = GenerateScript(SQL)
            If script.Trim = "" Then Return
            Try
                Global.SmartIMSSQLClientSocket.SmartConnectionLib.Instance.SmartIMSService.CustomSQLExecuteCommand(script)
            Catch ex As Exception
                errs.Add(ex.Message)
            End Try
        End Sub

    End Class

End Namespace
