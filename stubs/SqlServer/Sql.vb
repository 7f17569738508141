' Stands in for Microsoft SQL Server: turns the T-SQL the program sends into SQLite statements.
' Each rewrite below is there for a statement the program sends:
'   N'..'                      -> '..'                        (literals rendered by SmartCommand)
'   'yyyy-MM-ddTHH:mm:ss.fff'  -> 'yyyy-MM-dd HH:mm:ss.fff'   (the form dates are stored in, so they compare as text)
'   WITH (NOLOCK)              -> dropped                     (AcDefAcc, AcClientSocketSQLSyncAs)
'   dbo.X / [dbo].X            -> X                           (Exec dbo.pf..., bulk copy targets)
'   IsNull(                    -> IFNULL(
'   DATALENGTH(                -> length(
'   GetDate() / GetDate()-N    -> strftime(...,'now','localtime'[,'-N days'])
'   DateAdd(yyyy, n, x)        -> strftime(..., x, (n)||' years')
'   NEWID()                    -> a random uppercase GUID text
'   DELETE T WHERE             -> DELETE FROM T WHERE
'   INFORMATION_SCHEMA.TABLES  -> the tables of sqlite_master as TABLE_NAME (SmartUpdaterInfo's table check)
' Statements are split by keyword at paren depth 0 (they arrive joined by CRLF, ';', a space or nothing);
' IF/ELSE, SET, BEGIN TRAN/COMMIT/ROLLBACK and Exec are run by Database itself.
Imports System.Globalization
Imports System.Text.RegularExpressions

Public Module Sql
    ReadOnly Starters As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "EXEC", "EXECUTE", "SET", "BEGIN", "COMMIT", "ROLLBACK", "IF", "ELSE", "CREATE", "DROP", "ALTER"}
    ReadOnly IsoDate As New Regex("^'(\d{4}-\d\d-\d\d)T(\d\d:\d\d:\d\d(\.\d+)?)'$")
    Const LocalNowPrefix = "strftime('%Y-%m-%d %H:%M:%f','now','localtime'"
    Const NewId = "(SELECT substr(h,1,8)||'-'||substr(h,9,4)||'-'||substr(h,13,4)||'-'||substr(h,17,4)||'-'||substr(h,21) FROM (SELECT hex(randomblob(16)) AS h))"

    ''' <summary>Words, numbers, '..' literals (N prefix dropped), [..] names and operators; comments are skipped.</summary>
    Public Function Tokens(s As String) As List(Of String)
        Dim t As New List(Of String), i = 0
        While i < s.Length
            Dim ch = s(i), j = i + 1, nx = If(j < s.Length, s(j), " "c)
            If Char.IsWhiteSpace(ch) OrElse ((ch = "N"c OrElse ch = "n"c) AndAlso nx = "'"c) Then
                i = j : Continue While
            ElseIf ch = "-"c AndAlso nx = "-"c Then
                j = s.IndexOf(vbLf, i) : i = If(j < 0, s.Length, j) : Continue While
            ElseIf ch = "/"c AndAlso nx = "*"c Then
                j = s.IndexOf("*/", i + 2) : i = If(j < 0, s.Length, j + 2) : Continue While
            ElseIf ch = "'"c Then
                Do
                    j = s.IndexOf("'"c, j) + 1
                    If j = 0 Then j = s.Length
                    If j >= s.Length OrElse s(j) <> "'"c Then Exit Do
                    j += 1
                Loop
            ElseIf ch = "["c OrElse ch = """"c Then
                j = s.IndexOf(If(ch = "["c, "]"c, """"c), j) + 1
                If j = 0 Then j = s.Length
            ElseIf Char.IsLetterOrDigit(ch) OrElse "_@#$".IndexOf(ch) >= 0 Then
                While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse "_@#$".IndexOf(s(j)) >= 0 OrElse (s(j) = "."c AndAlso Char.IsDigit(ch)))
                    j += 1
                End While
            ElseIf {"<>", ">=", "<=", "!=", "||"}.Contains(ch & nx) Then
                j += 1
            End If
            Dim tok = s.Substring(i, j - i), m = IsoDate.Match(tok)
            If m.Success Then tok = "'" & DateTime.Parse(m.Groups(1).Value & " " & m.Groups(2).Value, CultureInfo.InvariantCulture).ToString(ColType.DateFmt, CultureInfo.InvariantCulture) & "'"
            t.Add(tok) : i = j
        End While
        Return t
    End Function

    Public Function Rewrite(t As List(Of String)) As List(Of String)
        Dim i = 0
        While i < t.Count
            Dim u = t(i).ToUpperInvariant(), nx = If(i + 1 < t.Count, t(i + 1).ToUpperInvariant(), "")
            If u = "WITH" AndAlso nx = "(" AndAlso i + 3 < t.Count AndAlso t(i + 2).ToUpperInvariant() = "NOLOCK" Then
                t.RemoveRange(i, 4) : Continue While
            ElseIf (u = "DBO" OrElse u = "[DBO]") AndAlso nx = "." Then
                t.RemoveRange(i, 2) : Continue While
            ElseIf u = "ISNULL" AndAlso nx = "(" Then
                t(i) = "IFNULL"
            ElseIf u = "DATALENGTH" AndAlso nx = "(" Then
                t(i) = "length"
            ElseIf u = "NEWID" AndAlso nx = "(" Then
                t.RemoveRange(i, 3) : t.Insert(i, NewId)
            ElseIf u = "GETDATE" AndAlso nx = "(" Then
                Dim days = ""
                If i + 4 < t.Count AndAlso t(i + 3) = "-" AndAlso Char.IsDigit(t(i + 4)(0)) Then days = ",'-" & t(i + 4) & " days'" : t.RemoveRange(i + 3, 2)
                t.RemoveRange(i, 3) : t.Insert(i, LocalNowPrefix & days & ")")
            ElseIf u = "DATEADD" AndAlso nx = "(" Then
                Dim e = i + 1, depth = 0
                Do
                    depth += If(t(e) = "(", 1, If(t(e) = ")", -1, 0)) : e += 1
                Loop Until depth = 0
                Dim a = Args(t.GetRange(i + 2, e - i - 3))
                If a.Count <> 3 OrElse Not {"YYYY", "YY", "YEAR"}.Contains(a(0)(0).ToUpperInvariant()) Then Throw New Exception("DateAdd is supported with yyyy only.")
                Dim r As New List(Of String) From {"strftime", "(", "'%Y-%m-%d %H:%M:%f'", ","}
                r.AddRange(a(2)) : r.AddRange({",", "("}) : r.AddRange(a(1)) : r.AddRange({")", "||", "' years'", ")"})
                t.RemoveRange(i, e - i) : t.InsertRange(i, r)
            ElseIf u = "INFORMATION_SCHEMA" AndAlso nx = "." AndAlso i + 2 < t.Count AndAlso t(i + 2).ToUpperInvariant() = "TABLES" Then
                t.RemoveRange(i, 3) : t.Insert(i, "(SELECT name AS TABLE_NAME FROM sqlite_master WHERE type='table')")
            ElseIf u = "DELETE" AndAlso nx <> "FROM" Then
                t.Insert(i + 1, "FROM")
            End If
            i += 1
        End While
        Return t
    End Function

    ''' <summary>Splits tokens into statements: a statement keyword at paren depth 0 starts a new one, except SELECT in
    ''' INSERT .. SELECT, SET in UPDATE .. SET, and ELSE inside CASE. ELSE stands alone, so IF c A ELSE B is four.</summary>
    Public Function Statements(t As List(Of String)) As List(Of List(Of String))
        Dim all As New List(Of List(Of String)), cur As List(Of String) = Nothing, depth = 0, cases = 0
        For Each x In t
            Dim u = x.ToUpperInvariant()
            If x = ";" AndAlso depth = 0 Then cur = Nothing : Continue For
            If depth = 0 AndAlso Starters.Contains(u) AndAlso Not (u = "ELSE" AndAlso cases > 0) AndAlso Not Continues(cur, u) Then cur = Nothing
            If cur Is Nothing Then cur = New List(Of String) : all.Add(cur)
            cur.Add(x)
            If x = "(" Then depth += 1
            If x = ")" Then depth -= 1
            If u = "CASE" Then cases += 1
            If u = "END" AndAlso cases > 0 Then cases -= 1
            If u = "ELSE" AndAlso cases = 0 Then cur = Nothing
        Next
        Return all
    End Function

    Function Continues(cur As List(Of String), u As String) As Boolean
        If cur Is Nothing Then Return False
        Dim f = cur(0).ToUpperInvariant()
        If u = "SELECT" Then Return f = "INSERT" AndAlso Not cur.Any(Function(x) {"SELECT", "VALUES"}.Contains(x.ToUpperInvariant()))
        If u = "SET" Then Return f = "UPDATE" AndAlso Not cur.Any(Function(x) x.ToUpperInvariant() = "SET")
        Return False
    End Function

    ''' <summary>Splits a token list at commas of paren depth 0.</summary>
    Public Function Args(t As IEnumerable(Of String)) As List(Of List(Of String))
        Dim all As New List(Of List(Of String)), cur As New List(Of String), depth = 0
        For Each x In t
            If x = "," AndAlso depth = 0 Then all.Add(cur) : cur = New List(Of String) : Continue For
            If x = "(" Then depth += 1
            If x = ")" Then depth -= 1
            cur.Add(x)
        Next
        If cur.Count > 0 OrElse all.Count > 0 Then all.Add(cur)
        Return all
    End Function

    ''' <summary>CREATE TABLE: each declared type is stored as T_type_args (nvarchar(50) -> T_nvarchar_50), which keeps
    ''' SQLite's affinity and lets the type be read back; strings compare case-insensitively, as SQL Server does.</summary>
    Public Function TableTypes(t As List(Of String)) As List(Of String)
        Dim i = t.IndexOf("(") + 1, depth = 1, start = True
        While i < t.Count AndAlso depth > 0
            If start AndAlso i + 1 < t.Count AndAlso Char.IsLetter(t(i + 1)(0)) AndAlso
               Not {"PRIMARY", "CONSTRAINT", "UNIQUE", "CHECK", "FOREIGN"}.Contains(t(i).ToUpperInvariant()) Then
                Dim ty = "T_" & t(i + 1), e = i + 2
                If e < t.Count AndAlso t(e) = "(" Then
                    e = t.IndexOf(")", e) + 1
                    ty &= "_" & String.Join("_", t.GetRange(i + 3, e - i - 4).Where(Function(x) x <> ","))
                End If
                t.RemoveRange(i + 1, e - i - 1) : t.Insert(i + 1, ty)
                If ty.ToUpperInvariant().Contains("CHAR") OrElse ty.ToUpperInvariant().Contains("TEXT") Then t.InsertRange(i + 2, {"COLLATE", "NOCASE"})
            End If
            start = False
            If t(i) = "(" Then depth += 1
            If t(i) = ")" Then depth -= 1
            If t(i) = "," AndAlso depth = 1 Then start = True
            i += 1
        End While
        Return t
    End Function

    ''' <summary>The last part of a name such as [dbo].[X] or dbo.X, without brackets.</summary>
    Public Function Unquote(name As String) As String
        Return name.Split("."c).Last(Function(x) x <> "").Trim("["c, "]"c, """"c)
    End Function
End Module
