' Stands in for Microsoft SQL Server: one database (the login's Initial Catalog) is one SQLite file, DATA/<NAME>.db.
' A database opens only where its file or its schema file exists (and master); any other name is refused at login (4060).
'
' Schema files: <NAME>.sql beside SqlServer.exe (POS.sql, ICENTER.sql), read when the running stand-in first opens the database.
' The text is split into chunks at lines that hold only GO.
'  * A chunk starting with CREATE PROCEDURE (or CREATE PROC) defines a procedure, kept in memory:
'        CREATE PROCEDURE name @A nvarchar(50), @B int, @C datetime AS
'        <statements that use @A, @B, @C>
'        GO
'    Arguments bind by position or by name (Exec name 'x', 1 / Exec name @B=1 / an RPC with SqlParameters); a missing
'    argument is NULL, and each is turned to its declared type (dates to 'yyyy-MM-dd HH:mm:ss.fff' text). The body runs
'    as a batch, with the same rewrites; every SELECT in it returns its rows.
'  * A chunk starting with CREATE TRIGGER is SQLite's own trigger syntax, run as it is when the database file is new.
'  * Every other chunk (CREATE TABLE, INSERT of starting rows) runs as a batch, only when the database file is new.
'    Column types are T-SQL types (nvarchar(n), int, bigint, bit, float, decimal(p,s), money, datetime, uniqueidentifier,
'    varbinary(max), image, ...); the client gets them back as the matching TDS types. decimal alone is decimal(18,4).
'    Text compares case-insensitively; dates are stored as 'yyyy-MM-dd HH:mm:ss.fff' text.
' A call to a procedure that no schema defines is recorded: a row in a table named after the procedure, one column per
' argument, named after the parameter when the call names it and p1, p2, ... when it does not (CallTime when there
' are no arguments). The call returns no rows.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class Col
    Public Name As String, Type As ColType
End Class

Public Class ResultSet
    Public Cols As New List(Of Col), Rows As New List(Of Object()), Affected As Integer
End Class

''' <summary>What one request produced (ResultSets and row counts), and the session's SET NOCOUNT.</summary>
Public Class Ctx
    Public Out As New List(Of Object), NoCount As Boolean
End Class

Class Proc
    Public Names As New List(Of String), Types As New List(Of ColType), Body As String
End Class

Public Class Database
    Shared ReadOnly Opened As New Dictionary(Of String, Database)(StringComparer.OrdinalIgnoreCase)
    ReadOnly Conn As SqliteConnection
    ReadOnly Procs As New Dictionary(Of String, Proc)(StringComparer.OrdinalIgnoreCase)
    Dim TranCount As Integer

    Public Shared Function Open(name As String) As Database
        SyncLock Opened
            Dim db As Database = Nothing
            If Not Opened.TryGetValue(name, db) Then db = New Database(name) : Opened(name) = db
            Return db
        End SyncLock
    End Function

    Sub New(name As String)
        Dim file = Path.Combine(Program.DataDir, name.ToUpperInvariant() & ".db"), isNew = Not IO.File.Exists(file)
        Dim schema = Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.sql").FirstOrDefault(
            Function(f) String.Equals(Path.GetFileNameWithoutExtension(f), name, StringComparison.OrdinalIgnoreCase))
        If isNew AndAlso schema Is Nothing AndAlso Not name.Equals("master", StringComparison.OrdinalIgnoreCase) Then Throw New Exception("The login failed.")
        Conn = New SqliteConnection("Data Source=" & file)
        Conn.Open()
        If schema Is Nothing Then Return
        Try
            If isNew Then Begin()
            For Each chunk In Regex.Split(IO.File.ReadAllText(schema), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                Dim t = Sql.Tokens(chunk)
                If t.Count > 2 AndAlso t(0).ToUpperInvariant() = "CREATE" AndAlso t(1).ToUpperInvariant().StartsWith("PROC") Then
                    AddProc(Sql.Rewrite(t))
                ElseIf isNew AndAlso t.Count > 1 AndAlso t(0).ToUpperInvariant() = "CREATE" AndAlso t(1).ToUpperInvariant() = "TRIGGER" Then
                    Using cmd As New SqliteCommand(chunk, Conn)
                        cmd.ExecuteNonQuery()
                    End Using
                ElseIf isNew Then
                    Run(chunk, NewVars(), New Ctx())
                End If
            Next
            If isNew Then Commit()
        Catch ex As Exception
            Conn.Close()
            If isNew Then IO.File.Delete(file)
            Throw New Exception(Path.GetFileName(schema) & ": " & Message(ex))
        End Try
    End Sub

    Sub AddProc(t As List(Of String))
        Dim p As New Proc, i = 3
        While i < t.Count AndAlso t(i).ToUpperInvariant() <> "AS"
            If t(i).StartsWith("@") Then
                Dim ty = t(i + 1)
                p.Names.Add(t(i).Substring(1)) : i += 2
                If i < t.Count AndAlso t(i) = "(" Then
                    Dim e = t.IndexOf(")", i)
                    ty &= "(" & String.Join(",", t.GetRange(i + 1, e - i - 1).Where(Function(x) x <> ",")) & ")" : i = e + 1
                End If
                p.Types.Add(ColType.FromSql(ty))
            Else
                i += 1
            End If
        End While
        p.Body = String.Join(" ", t.Skip(i + 1))
        Procs(Sql.Unquote(t(2))) = p
    End Sub

    Public Shared Function NewVars() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    End Function

    ''' <summary>The text of an error as the client shows it (SQLite's "SQLite error" line left out).</summary>
    Public Shared Function Message(ex As Exception) As String
        Return ex.Message.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Last().Trim()
    End Function

    ''' <summary>Runs a batch; vars holds the @parameters (names without @).</summary>
    Public Sub Run(text As String, vars As Dictionary(Of String, Object), c As Ctx)
        Dim st = Sql.Statements(Sql.Rewrite(Sql.Tokens(text))), i = 0
        While i < st.Count
            i = Exec(st, i, vars, c)
        End While
    End Sub

    ''' <summary>Runs statement i (an IF with its branches) and returns the index of the next one.</summary>
    Function Exec(st As List(Of List(Of String)), i As Integer, vars As Dictionary(Of String, Object), c As Ctx) As Integer
        Dim s = st(i)
        Select Case s(0).ToUpperInvariant()
            Case "IF"
                Dim cond = s.Skip(1).ToList(), yes = CLng(Query({"SELECT", "CASE", "WHEN"}.Concat(cond).Concat({"THEN", "1", "ELSE", "0", "END"}).ToList(), vars).Rows(0)(0)) = 1
                Dim nx = If(yes, Exec(st, i + 1, vars, c), Skip(st, i + 1))
                If nx < st.Count AndAlso st(nx)(0).ToUpperInvariant() = "ELSE" Then nx = If(yes, Skip(st, nx + 1), Exec(st, nx + 1, vars, c))
                Return nx
            Case "SET"
                If s.Count > 2 AndAlso s(1).ToUpperInvariant() = "NOCOUNT" Then c.NoCount = s(2).ToUpperInvariant() = "ON"
            Case "BEGIN" : Begin()
            Case "COMMIT" : Commit()
            Case "ROLLBACK" : Rollback()
            Case "EXEC", "EXECUTE" : ExecProc(s, vars, c)
            Case Else
                Dim rs = Query(If(s(0).ToUpperInvariant() = "CREATE", Sql.TableTypes(s), s), vars)
                c.Out.Add(If(rs.Cols.Count > 0, rs, CObj(CLng(rs.Affected))))
        End Select
        Return i + 1
    End Function

    Shared Function Skip(st As List(Of List(Of String)), i As Integer) As Integer
        If st(i)(0).ToUpperInvariant() <> "IF" Then Return i + 1
        Dim nx = Skip(st, i + 1)
        Return If(nx < st.Count AndAlso st(nx)(0).ToUpperInvariant() = "ELSE", Skip(st, nx + 1), nx)
    End Function

    ''' <summary>One SQLite statement; each @name in it is bound from vars, NULL when vars lacks it.</summary>
    Function Query(toks As List(Of String), vars As Dictionary(Of String, Object)) As ResultSet
        Using cmd As New SqliteCommand(String.Join(" ", toks), Conn)
            For Each t In toks.Where(Function(x) x.StartsWith("@") AndAlso Not x.StartsWith("@@")).Distinct(StringComparer.OrdinalIgnoreCase)
                Dim v As Object = Nothing
                vars.TryGetValue(t.Substring(1), v)
                cmd.Parameters.Add(New SqliteParameter(t, ColType.ToSqlite(v)))
            Next
            Using r = cmd.ExecuteReader()
                Dim rs As New ResultSet()
                For i = 0 To r.FieldCount - 1
                    rs.Cols.Add(New Col With {.Name = r.GetName(i), .Type = ColType.FromSql(r.GetDataTypeName(i))})
                Next
                While r.Read()
                    Dim row(r.FieldCount - 1) As Object
                    r.GetValues(row) : rs.Rows.Add(row)
                End While
                rs.Affected = r.RecordsAffected
                Return rs
            End Using
        End Using
    End Function

    Sub NonQuery(text As String, ParamArray values() As Object)
        Using cmd As New SqliteCommand(text, Conn)
            For i = 0 To values.Length - 1 : cmd.Parameters.Add(New SqliteParameter("@v" & i, ColType.ToSqlite(values(i)))) : Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Sub Begin()
        If TranCount = 0 Then NonQuery("BEGIN")
        TranCount += 1
    End Sub
    Sub Commit()
        If TranCount = 0 Then Throw New Exception("The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        If TranCount = 1 Then NonQuery("COMMIT")
        TranCount -= 1
    End Sub
    ''' <summary>Also ends whatever a request left open: an error rolls the transaction back (SET XACT_ABORT ON).</summary>
    Public Sub Rollback()
        If TranCount > 0 Then NonQuery("ROLLBACK")
        TranCount = 0
    End Sub

    ''' <summary>Exec name arg, ... / Exec name @P=arg, ...: the arguments are evaluated in one SELECT.</summary>
    Sub ExecProc(s As List(Of String), vars As Dictionary(Of String, Object), c As Ctx)
        Dim names As New List(Of String), sel As New List(Of String) From {"SELECT"}
        For Each a In Sql.Args(s.Skip(2))
            Dim named = a.Count > 2 AndAlso a(0).StartsWith("@") AndAlso a(1) = "="
            names.Add(If(named, a(0), ""))
            If sel.Count > 1 Then sel.Add(",")
            sel.AddRange(If(named, a.Skip(2), a))
        Next
        Dim vals = If(names.Count = 0, {}, Query(sel, vars).Rows(0))
        CallProc(s(1), names.Select(Function(n, i) New KeyValuePair(Of String, Object)(n, vals(i))).ToList(), c)
    End Sub

    Public Sub CallProc(name As String, args As List(Of KeyValuePair(Of String, Object)), c As Ctx)
        name = Sql.Unquote(name)
        Dim p As Proc = Nothing, pos = 0, vars = NewVars()
        If Not Procs.TryGetValue(name, p) Then Record(name, args) : Return
        For Each n In p.Names : vars(n) = DBNull.Value : Next
        For Each a In args
            Dim k = a.Key.TrimStart("@"c), idx = If(k = "", pos, p.Names.FindIndex(Function(x) String.Equals(x, k, StringComparison.OrdinalIgnoreCase)))
            If k = "" Then pos += 1
            If idx < 0 Then Throw New Exception("@" & k & " is not a parameter for procedure " & name & ".")
            If idx >= p.Names.Count Then Throw New Exception("Procedure or function " & name & " has too many arguments specified.")
            vars(p.Names(idx)) = p.Types(idx).Coerce(a.Value)
        Next
        Run(p.Body, vars, c)
    End Sub

    Sub Record(name As String, args As List(Of KeyValuePair(Of String, Object)))
        Dim cols = args.Select(Function(a, i) If(a.Key = "", "p" & (i + 1), a.Key.TrimStart("@"c))).ToList()
        Dim vals = args.Select(Function(a) a.Value).ToList()
        If cols.Count = 0 Then cols.Add("CallTime") : vals.Add(DateTime.Now)
        Dim have = TableColumns(name).Select(Function(x) x.Name).ToList()
        If have.Count = 0 Then NonQuery("CREATE TABLE [" & name & "] ([" & String.Join("], [", cols) & "])")
        For Each x In If(have.Count = 0, {}, cols.Where(Function(y) Not have.Contains(y, StringComparer.OrdinalIgnoreCase)))
            NonQuery("ALTER TABLE [" & name & "] ADD COLUMN [" & x & "]")
        Next
        NonQuery("INSERT INTO [" & name & "] ([" & String.Join("], [", cols) & "]) VALUES (" & String.Join(", ", cols.Select(Function(x, i) "@v" & i)) & ")", vals.ToArray())
    End Sub

    ''' <summary>A table's columns with their declared types (untyped ones as nvarchar(max)); none when it does not exist.</summary>
    Public Function TableColumns(table As String) As List(Of Col)
        Return Query(Sql.Tokens("PRAGMA table_info([" & table & "])"), NewVars()).Rows.Select(
            Function(r) New Col With {.Name = CStr(r(1)), .Type = If(ColType.FromSql(If(TypeOf r(2) Is String, CStr(r(2)), "")), New ColType(ColType.NVARCHAR, -1))}).ToList()
    End Function

    ''' <summary>The rows of a SqlBulkCopy, inserted by column name in one transaction.</summary>
    Public Sub BulkInsert(table As String, names As List(Of String), rows As List(Of Object()))
        Begin()
        Dim text = "INSERT INTO [" & table & "] ([" & String.Join("], [", names) & "]) VALUES (" & String.Join(", ", names.Select(Function(x, i) "@v" & i)) & ")"
        For Each r In rows : NonQuery(text, r) : Next
        Commit()
    End Sub
End Class
