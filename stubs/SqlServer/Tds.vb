' Stands in for Microsoft SQL Server: the TDS types, the token writer and the message reader that Mono's SqlClient needs
' (byte-level facts in shared/notes/tds.md).
Imports System.Globalization
Imports System.IO
Imports System.Numerics
Imports System.Text

''' <summary>A column or parameter type as TDS describes it. Size is bytes for numbers, characters for NVARCHAR,
''' bytes for VARBINARY, -1 for (max).</summary>
Public Class ColType
    Public Const INTN = &H26, BITN = &H68, FLTN = &H6D, DECIMALN = &H6A, MONEYN = &H6E, DATETIMN = &H6F, GUIDN = &H24,
                 NVARCHAR = &HE7, BIGVARBIN = &HA5
    Public Const DateFmt = "yyyy-MM-dd HH:mm:ss.fff"
    Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Public Tds, Size, Prec, Scale As Integer, Ansi As Boolean

    Public Sub New(tds As Integer, Optional size As Integer = 0, Optional prec As Integer = 0, Optional scale As Integer = 0)
        Me.Tds = tds : Me.Size = size : Me.Prec = prec : Me.Scale = scale
    End Sub

    ''' <summary>The TDS type for a declared T-SQL type ("nvarchar(50)", "decimal(18,4)") or its stored form
    ''' ("T_decimal_18_4"). Nothing when there is no declared type.</summary>
    Public Shared Function FromSql(decl As String) As ColType
        If decl Is Nothing Then Return Nothing
        If decl.StartsWith("T_", StringComparison.OrdinalIgnoreCase) Then decl = decl.Substring(2)
        Dim p = decl.ToLowerInvariant().Split({"_"c, "("c, ")"c, ","c, " "c}, StringSplitOptions.RemoveEmptyEntries)
        If p.Length = 0 Then Return Nothing
        Dim a1 = If(p.Length > 1, p(1), ""), a2 = If(p.Length > 2, p(2), "")
        Select Case p(0)
            Case "int", "integer" : Return New ColType(INTN, 4)
            Case "bigint" : Return New ColType(INTN, 8)
            Case "smallint" : Return New ColType(INTN, 2)
            Case "tinyint" : Return New ColType(INTN, 1)
            Case "bit" : Return New ColType(BITN, 1)
            ' "real" becomes an 8-byte float here, while SQL Server describes real as FLTN with
            ' length 4.
            Case "float", "real" : Return New ColType(FLTN, 8)
            Case "decimal", "numeric" : Return New ColType(DECIMALN, 0, If(a1 = "", 18, CInt(a1)), If(a1 = "", 4, If(a2 = "", 0, CInt(a2))))
            ' smallmoney is sent as 8-byte MONEYN here, while SQL Server sends it with length 4.
            Case "money", "smallmoney" : Return New ColType(MONEYN, 8)
            ' smalldatetime, date and datetime2 all become 8-byte DATETIMN here, while SQL Server
            ' sends smalldatetime with length 4 and date and datetime2 as their own TDS types.
            Case "datetime", "smalldatetime", "date", "datetime2" : Return New ColType(DATETIMN, 8)
            Case "uniqueidentifier" : Return New ColType(GUIDN, 16)
            Case "binary", "varbinary", "image" : Return New ColType(BIGVARBIN, If(a1 = "" OrElse a1 = "max", -1, CInt(a1)))
            ' Any type name not matched above falls through to NVARCHAR here, while SQL Server
            ' rejects a data type it cannot find.
            Case Else : Return New ColType(NVARCHAR, If(a1 = "max" OrElse p(0).EndsWith("text"), -1, If(a1 = "", 4000, CInt(a1))))
        End Select
    End Function

    Shared ReadOnly StoredDate As New Text.RegularExpressions.Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$")

    ''' <summary>The type of an expression column, from the values it holds (text in the stored date form is a date).</summary>
    Public Shared Function FromValues(vals As IEnumerable(Of Object)) As ColType
        Dim v = vals.Where(Function(x) Not TypeOf x Is DBNull).ToList()
        If v.Count > 0 AndAlso v.All(Function(x) TypeOf x Is Long) Then
            Return New ColType(INTN, If(v.All(Function(x) CLng(x) >= Integer.MinValue AndAlso CLng(x) <= Integer.MaxValue), 4, 8))
        End If
        If v.Count > 0 AndAlso v.All(Function(x) TypeOf x Is Long OrElse TypeOf x Is Double) Then Return New ColType(FLTN, 8)
        If v.Count > 0 AndAlso v.All(Function(x) TypeOf x Is Byte()) Then Return New ColType(BIGVARBIN, -1)
        If v.Count > 0 AndAlso v.All(Function(x) TypeOf x Is String AndAlso StoredDate.IsMatch(x)) Then Return New ColType(DATETIMN, 8)
        Return New ColType(NVARCHAR, -1)
    End Function

    ''' <summary>Always 17: Mono's SqlBulkCopy writes 16 magnitude bytes whatever the length says.</summary>
    Public Const DecLen = 17

    Public Shared Function ParseDate(s As String) As DateTime
        Dim d As DateTime
        If DateTime.TryParse(s, Inv, DateTimeStyles.None, d) OrElse DateTime.TryParse(s, d) Then Return d
        Throw New FormatException("Conversion failed when converting date and/or time from character string.")
    End Function

    ''' <summary>A value turned into the .NET type this TDS type is written from; DBNull when it does not convert.</summary>
    Public Function Conv(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        Try
            Select Case Tds
                Case INTN : Return Convert.ToInt64(v, Inv)
                Case BITN : Return If(TypeOf v Is String, v = "1" OrElse v.ToString().ToLower() = "true", Convert.ToDouble(v) <> 0)
                Case FLTN : Return Convert.ToDouble(v, Inv)
                Case DECIMALN, MONEYN : Return Convert.ToDecimal(v, Inv)
                Case DATETIMN : Return If(TypeOf v Is String, ParseDate(v), Convert.ToDateTime(v))
                Case GUIDN : Return If(TypeOf v Is Byte(), New Guid(CType(v, Byte())), Guid.Parse(v.ToString()))
                Case BIGVARBIN : Return If(TypeOf v Is Byte(), v, Encoding.UTF8.GetBytes(Convert.ToString(v, Inv)))
                Case Else : Return If(TypeOf v Is Byte(), Encoding.UTF8.GetString(v), Convert.ToString(v, Inv))
            End Select
        Catch
            ' A value that fails to convert quietly becomes DBNull here, while SQL Server raises a
            ' conversion error.
            Return DBNull.Value
        End Try
    End Function

    ''' <summary>A value as SQLite stores it: dates as text, decimals as REAL, GUIDs as text.</summary>
    Public Shared Function ToSqlite(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        If TypeOf v Is DateTime Then Return CDate(v).ToString(DateFmt, Inv)
        If TypeOf v Is Decimal Then Return CDbl(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Guid Then Return v.ToString().ToUpperInvariant()
        Return v
    End Function

    ''' <summary>An argument bound to a procedure parameter of this type.</summary>
    Public Function Coerce(v As Object) As Object
        If TypeOf v Is Byte() Then Return v
        Return ToSqlite(Conv(v))
    End Function
End Class

''' <summary>Builds one reply message from tokens, then sends it in packets of the negotiated size.</summary>
Public Class TdsWriter
    Public Shared ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34}
    ReadOnly Buf As New MemoryStream()

    Public Sub B(ParamArray b() As Byte)
        Buf.Write(b, 0, b.Length)
    End Sub
    Public Sub U16(v As Integer)
        B(CByte(v And 255), CByte((v >> 8) And 255))
    End Sub
    Public Sub I32(v As Integer)
        B(BitConverter.GetBytes(v))
    End Sub
    Public Sub I64(v As Long)
        B(BitConverter.GetBytes(v))
    End Sub
    Public Sub BVar(s As String)
        B(CByte(s.Length)) : B(Encoding.Unicode.GetBytes(s))
    End Sub

    Sub Tok(token As Byte, body As TdsWriter)
        B(token) : U16(CInt(body.Buf.Length)) : B(body.Buf.ToArray())
    End Sub

    Public Sub Done(token As Byte, status As Integer, count As Long)
        B(token) : U16(status) : U16(0) : I64(count)
    End Sub

    Public Sub EnvChange(type As Byte, nv As String, ov As String)
        Dim t As New TdsWriter : t.B(type) : t.BVar(nv) : t.BVar(ov) : Tok(&HE3, t)
    End Sub

    Public Sub LoginAck(db As String, packetSize As Integer)
        EnvChange(1, db, "master")
        Dim t As New TdsWriter : t.B(7, 5) : t.B(Collation) : t.B(0) : Tok(&HE3, t)
        EnvChange(2, "us_english", "")
        t = New TdsWriter : t.B(1, &H74, 0, 0, 4) : t.BVar("SqlServer stand-in") : t.B(15, 0, 7, &HD0) : Tok(&HAD, t)
        EnvChange(4, packetSize.ToString(), "4096")
        Done(&HFD, 0, 0)
    End Sub

    Public Sub ErrorTok(number As Integer, cls As Byte, msg As String)
        Dim t As New TdsWriter : t.I32(number) : t.B(1, cls) : t.U16(msg.Length) : t.B(Encoding.Unicode.GetBytes(msg))
        t.BVar("SqlServer") : t.BVar("") : t.I32(1) : Tok(&HAA, t)
    End Sub

    Public Sub ReturnStatus(v As Integer)
        B(&H79) : I32(v)
    End Sub

    Public Sub ColMeta(cols As List(Of Col))
        B(&H81) : U16(cols.Count)
        For Each c In cols
            ' Every column is described with user type 0 and flags 1 (nullable), while SQL Server
            ' sets the flags per column and clears nullable for NOT NULL columns.
            I32(0) : U16(1) : B(CByte(c.Type.Tds))
            Select Case c.Type.Tds
                Case ColType.NVARCHAR : U16(If(c.Type.Size < 0 OrElse c.Type.Size > 4000, &HFFFF, c.Type.Size * 2)) : B(Collation)
                Case ColType.BIGVARBIN : U16(If(c.Type.Size < 0 OrElse c.Type.Size > 8000, &HFFFF, c.Type.Size))
                Case ColType.DECIMALN : B(ColType.DecLen, CByte(c.Type.Prec), CByte(c.Type.Scale))
                Case Else : B(CByte(c.Type.Size))
            End Select
            BVar(c.Name)
        Next
    End Sub

    ''' <summary>COLMETADATA and ROWs. Columns without a declared type get one from their values; strings and binaries
    ''' go as (4000)/(8000) or, when a value is longer, as (max).</summary>
    Public Sub Result(rs As ResultSet)
        For i = 0 To rs.Cols.Count - 1
            Dim c = rs.Cols(i), k = i
            If c.Type Is Nothing Then c.Type = ColType.FromValues(rs.Rows.Select(Function(r) r(k)))
            For Each r In rs.Rows : r(i) = c.Type.Conv(r(i)) : Next
            If c.Type.Tds = ColType.NVARCHAR OrElse c.Type.Tds = ColType.BIGVARBIN Then
                Dim longest = rs.Rows.Select(Function(r) If(TypeOf r(k) Is String, CStr(r(k)).Length * 2, If(TypeOf r(k) Is Byte(), CType(r(k), Byte()).Length, 0))).DefaultIfEmpty(0).Max()
                ' The announced size comes from the values, not the declaration, so nvarchar(50)
                ' goes out as 4000 characters, or as max once a value passes 8000 bytes, while SQL
                ' Server reports the declared length.
                c.Type.Size = If(longest > 8000, -1, If(c.Type.Tds = ColType.BIGVARBIN, 8000, 4000))
            End If
        Next
        ColMeta(rs.Cols)
        For Each r In rs.Rows
            B(&HD1)
            For i = 0 To rs.Cols.Count - 1 : Value(rs.Cols(i).Type, r(i)) : Next
        Next
    End Sub

    Sub Value(t As ColType, v As Object)
        Dim isNull = TypeOf v Is DBNull
        If t.Tds = ColType.NVARCHAR OrElse t.Tds = ColType.BIGVARBIN Then
            Dim d As Byte() = If(isNull, Nothing, If(t.Tds = ColType.BIGVARBIN, CType(v, Byte()), Encoding.Unicode.GetBytes(CStr(v))))
            If t.Size >= 0 Then
                U16(If(isNull, &HFFFF, d.Length))
                If Not isNull Then B(d)
            ElseIf isNull Then
                I64(-1)
            Else
                I64(d.Length)
                If d.Length > 0 Then I32(d.Length) : B(d)
                I32(0)
            End If
            Return
        End If
        If isNull Then B(0) : Return
        Select Case t.Tds
            Case ColType.INTN : B(CByte(t.Size)) : Buf.Write(BitConverter.GetBytes(CLng(v)), 0, t.Size)
            Case ColType.BITN : B(1, If(CBool(v), 1, 0))
            Case ColType.FLTN : B(8) : B(BitConverter.GetBytes(CDbl(v)))
            Case ColType.MONEYN
                Dim m = BitConverter.GetBytes(CLng(Decimal.Round(CDec(v) * 10000D)))
                B(8) : Buf.Write(m, 4, 4) : Buf.Write(m, 0, 4)
            Case ColType.DATETIMN
                Dim d = CDate(v)
                B(8) : I32((d.Date - #1/1/1900#).Days) : I32(CInt(Math.Min(25919999, Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))))
            Case ColType.GUIDN : B(16) : B(CType(v, Guid).ToByteArray())
            Case ColType.DECIMALN
                Dim d = CDec(v), n = ColType.DecLen, mag(n - 2) As Byte
                Dim raw = New BigInteger(Decimal.Round(Math.Abs(d) * CDec(Math.Pow(10, t.Scale)))).ToByteArray()
                Array.Copy(raw, mag, Math.Min(raw.Length, mag.Length))
                B(CByte(n), If(d < 0, 0, 1)) : B(mag)
        End Select
    End Sub

    Public Sub Send(s As Stream, size As Integer)
        Dim data = Buf.ToArray(), pos = 0, id = 1
        Do
            Dim n = Math.Min(size - 8, data.Length - pos)
            ' The SPID bytes are always 0 here, while SQL Server puts the session's id in each
            ' packet header.
            s.Write({4, If(pos + n >= data.Length, 1, 0), CByte((n + 8) >> 8), CByte((n + 8) And 255), 0, 0, CByte(id And 255), 0}, 0, 8)
            s.Write(data, pos, n)
            pos += n : id += 1
        Loop Until pos >= data.Length
    End Sub
End Class

''' <summary>Reads one client message: ALL_HEADERS, LOGIN7 fields, TYPE_INFO and the values of parameters and bulk rows.</summary>
Public Class TdsReader
    Public D As Byte(), P As Integer
    Shared ReadOnly Fixed As Integer() = {&H30, &H32, &H34, &H38, &H7F, &H3B, &H3E, &H3C, &H7A, &H3D, &H3A}

    Public Sub New(d As Byte())
        Me.D = d
    End Sub
    Public Function U8() As Integer
        P += 1 : Return D(P - 1)
    End Function
    Public Function U16() As Integer
        P += 2 : Return BitConverter.ToUInt16(D, P - 2)
    End Function
    Public Function I32() As Integer
        P += 4 : Return BitConverter.ToInt32(D, P - 4)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte : Array.Copy(D, P, b, 0, n) : P += n : Return b
    End Function
    Public Function Ucs(chars As Integer) As String
        P += chars * 2 : Return Encoding.Unicode.GetString(D, P - chars * 2, chars * 2)
    End Function
    Public Function BVar() As String
        Return Ucs(U8())
    End Function
    Public Sub SkipHeaders()
        P = BitConverter.ToInt32(D, 0)
    End Sub

    Public Function TypeInfo() As ColType
        Dim t = U8(), c As New ColType(t)
        Select Case t
            Case &H30, &H32 : c.Size = 1
            Case &H34 : c.Size = 2
            Case &H38, &H3B, &H7A, &H3A : c.Size = 4
            Case &H7F, &H3E, &H3C, &H3D : c.Size = 8
            Case ColType.INTN, ColType.BITN, ColType.FLTN, ColType.MONEYN, ColType.DATETIMN, ColType.GUIDN : c.Size = U8()
            Case ColType.DECIMALN, &H6C : c.Size = U8() : c.Prec = U8() : c.Scale = U8()
            Case ColType.NVARCHAR, &HEF, &HA7, &HAF : c.Size = U16() : P += 5 : c.Ansi = t = &HA7 OrElse t = &HAF
            Case ColType.BIGVARBIN, &HAD : c.Size = U16()
            Case &H22, &H23, &H63
                c.Size = -2 : I32()
                If t <> &H22 Then P += 5 : c.Ansi = t = &H23
            ' Types outside these cases, such as date, time, datetime2 or xml parameters, throw
            ' here, while SQL Server accepts them.
            Case Else : Throw New NotSupportedException("TDS type 0x" & t.ToString("X2") & " is not supported.")
        End Select
        Return c
    End Function

    ''' <summary>A value as SQLite binds it: Long, Double, String (dates formatted), Byte() or DBNull.</summary>
    Public Function Value(c As ColType) As Object
        Dim t = c.Tds, n As Integer
        If {ColType.NVARCHAR, &HEF, &HA7, &HAF, ColType.BIGVARBIN, &HAD, &H22, &H23, &H63}.Contains(t) Then
            Dim buf As Byte() = Nothing
            If c.Size = -2 Then
                n = I32()
                If n >= 0 Then buf = Bytes(n)
            ElseIf c.Size = &HFFFF Then
                buf = Plp()
            Else
                n = U16()
                If n <> &HFFFF Then buf = Bytes(n)
            End If
            If buf Is Nothing Then Return DBNull.Value
            If t = ColType.BIGVARBIN OrElse t = &HAD OrElse t = &H22 Then Return buf
            ' ANSI text is decoded one byte per character as Latin-1 code points, ignoring the
            ' collation skipped in TypeInfo, while SQL Server uses the collation's code page.
            Return If(c.Ansi, New String(buf.Select(Function(x) ChrW(x)).ToArray()), Encoding.Unicode.GetString(buf))
        End If
        n = If(Fixed.Contains(t), c.Size, U8())
        If n = 0 Then Return DBNull.Value
        Dim s = P : P += n
        Select Case t
            Case ColType.INTN, &H30, &H34, &H38, &H7F, &H32, ColType.BITN
                Return If(n = 1, CLng(D(s)), If(n = 2, CLng(BitConverter.ToInt16(D, s)), If(n = 4, CLng(BitConverter.ToInt32(D, s)), BitConverter.ToInt64(D, s))))
            Case &H3B, &H3E, ColType.FLTN : Return If(n = 4, CDbl(BitConverter.ToSingle(D, s)), BitConverter.ToDouble(D, s))
            Case &H7A : Return BitConverter.ToInt32(D, s) / 10000.0
            Case &H3C, ColType.MONEYN
                If n = 4 Then Return BitConverter.ToInt32(D, s) / 10000.0
                Return ((CLng(BitConverter.ToInt32(D, s)) << 32) Or BitConverter.ToUInt32(D, s + 4)) / 10000.0
            Case &H3A, &H3D, ColType.DATETIMN
                Dim dt = If(n = 4, #1/1/1900#.AddDays(BitConverter.ToUInt16(D, s)).AddMinutes(BitConverter.ToUInt16(D, s + 2)),
                           #1/1/1900#.AddDays(BitConverter.ToInt32(D, s)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(D, s + 4) / 0.3)))
                Return dt.ToString(ColType.DateFmt, CultureInfo.InvariantCulture)
            Case ColType.GUIDN
                Dim g(15) As Byte : Array.Copy(D, s, g, 0, 16) : Return New Guid(g).ToString().ToUpperInvariant()
            Case Else ' DECIMALN / NUMERICN: sign byte, then the magnitude
                Dim m(n - 1) As Byte : Array.Copy(D, s + 1, m, 0, n - 1)
                ' Decimals come back as Double here, so digits beyond its precision are lost,
                ' while SQL Server keeps them exact.
                Return If(D(s) = 0, -1, 1) * CDbl(New BigInteger(m)) / Math.Pow(10, c.Scale)
        End Select
    End Function

    Function Plp() As Byte()
        P += 8
        If BitConverter.ToInt64(D, P - 8) = -1 Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim n = I32()
            If n = 0 Then Exit Do
            ms.Write(D, P, n) : P += n
        Loop
        Return ms.ToArray()
    End Function
End Class
