' Stands in for Microsoft SQL Server for the program's System.Data.SqlClient code (Mono's SqlClient, TDS 7.4).
'
'   mono SqlServer.exe [port] [datafolder]
'
' port defaults to 1433; datafolder defaults to "data" beside SqlServer.exe. It listens on 127.0.0.1 only, prints
' "SqlServer listening on 127.0.0.1:<port>, data in <folder>" when ready, and runs until killed.
' Each database (the login's Initial Catalog) is the SQLite file <folder>/<NAME>.db; see Database.vb for the schema files.
' Spoken: PRELOGIN (no encryption, no MARS), LOGIN7 (SQL login, any user and password), SQL batches, RPC
' (sp_executesql and procedures by name), SqlBulkCopy (its metadata batch, insert bulk, the rows, the attention),
' RESETCONNECTION of pooled connections, and errors as ERROR tokens (number 50000, class 16).
' One thread per connection; the requests on one database run one at a time.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading

Public Module Program
    Public DataDir As String

    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 1433)
        DataDir = Path.GetFullPath(If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")))
        Directory.CreateDirectory(DataDir)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SqlServer listening on 127.0.0.1:" & port & ", data in " & DataDir)
        Do
            Dim s As New Session(listener.AcceptTcpClient())
            Dim t As New Thread(AddressOf s.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Module

''' <summary>One client connection.</summary>
Class Session
    ReadOnly Client As TcpClient, Net As NetworkStream
    Dim PacketSize As Integer = 4096, Db As Database, BulkTable As String, Context As New Ctx()

    Sub New(client As TcpClient)
        Me.Client = client : Net = client.GetStream()
    End Sub

    Sub Run()
        Try
            Dim type, status As Integer
            Do
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                If (status And 8) <> 0 Then Context.NoCount = False ' RESETCONNECTION: a pooled connection is reused
                Dim w As New TdsWriter(), r As New TdsReader(msg)
                Select Case type
                    Case &H12 ' PRELOGIN: VERSION, ENCRYPTION 02 (not supported), INSTOPT, THREADID (empty), MARS 00
                        w.B(0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0, 4, 0, 34, 0, 1, &HFF, 15, 0, 7, &HD0, 0, 0, 2, 0, 0)
                    Case &H10 : Login(r, w)
                    Case 1
                        r.SkipHeaders()
                        Batch(r.Ucs((msg.Length - r.P) \ 2), w)
                    Case 3 : Rpc(r, w)
                    Case 7 : BulkRows(r, w)
                    Case 6 : w.Done(&HFD, &H20, 0) ' ATTENTION
                    Case Else : Reply(w, False, Sub() Throw New NotSupportedException("TDS message type " & type & " is not supported."))
                End Select
                w.Send(Net, PacketSize)
            Loop
        Catch ex As Exception When Not TypeOf ex Is IOException
            Console.Error.WriteLine(ex)
        Catch
        Finally
            Client.Close()
        End Try
    End Sub

    Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim ms As New MemoryStream(), h(7) As Byte, first = True
        Do
            If Not ReadExact(h) Then Return Nothing
            If first Then type = h(0) : status = h(1) : first = False
            Dim body(h(2) * 256 + h(3) - 9) As Byte
            If Not ReadExact(body) Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function

    Function ReadExact(b As Byte()) As Boolean
        Dim got = 0
        While got < b.Length
            Dim n = Net.Read(b, got, b.Length - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    Sub Login(r As TdsReader, w As TdsWriter)
        r.P = 8 : Dim size = r.I32()
        r.P = 68 : Dim off = r.U16(), n = r.U16()
        r.P = off : Dim name = r.Ucs(n)
        If name = "" Then name = "master"
        Try
            Db = Database.Open(name)
        Catch ex As Exception
            w.ErrorTok(4060, 11, "Cannot open database """ & name & """ requested by the login. " & Database.Message(ex))
            w.Done(&HFD, 2, 0) : Return
        End Try
        If size > 0 Then PacketSize = size
        w.LoginAck(name, PacketSize)
    End Sub

    Sub Batch(text As String, w As TdsWriter)
        Dim m = Regex.Match(text, "SET FMTONLY ON select \* from (.+?) SET FMTONLY OFF exec \.\.sp_tablecollations_100", RegexOptions.IgnoreCase)
        If m.Success Then BulkMeta(Sql.Unquote(m.Groups(1).Value), w) : Return
        m = Regex.Match(text, "^\s*insert bulk (\S+)", RegexOptions.IgnoreCase)
        If m.Success Then BulkTable = Sql.Unquote(m.Groups(1).Value) : w.Done(&HFD, 0, 0) : Return
        Reply(w, False, Sub() Db.Run(text, Database.NewVars(), Context))
    End Sub

    Sub Rpc(r As TdsReader, w As TdsWriter)
        r.SkipHeaders()
        Dim n = r.U16(), name = If(n = &HFFFF, "#" & r.U16(), r.Ucs(n))
        r.U16() ' option flags
        Dim args As New List(Of KeyValuePair(Of String, Object))
        While r.P < r.D.Length
            Dim pn = r.BVar()
            r.U8()
            args.Add(New KeyValuePair(Of String, Object)(pn, r.Value(r.TypeInfo())))
        End While
        If name = "#10" OrElse name.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Dim vars = Database.NewVars()
            For Each a In args.Skip(2) : vars(a.Key.TrimStart("@"c)) = a.Value : Next
            Reply(w, True, Sub() Db.Run(CStr(args(0).Value), vars, Context))
        ElseIf name.StartsWith("#") Then
            Reply(w, True, Sub() Throw New NotSupportedException("RPC procedure id " & name.Substring(1) & " is not supported."))
        Else
            Reply(w, True, Sub() Db.CallProc(name, args, Context))
        End If
    End Sub

    ''' <summary>Runs a request on the database (one at a time) and writes what it produced, then the error if one
    ''' stopped it. A transaction still open at the end is rolled back.</summary>
    Sub Reply(w As TdsWriter, inProc As Boolean, work As Action)
        Dim failed As Exception = Nothing, tok As Byte = If(inProc, &HFF, &HFD)
        Context.Out.Clear()
        SyncLock Db
            Try
                work()
            Catch ex As Exception
                failed = ex
            Finally
                Db.Rollback()
            End Try
        End SyncLock
        For Each o In Context.Out
            Dim rs = TryCast(o, ResultSet)
            If rs IsNot Nothing Then
                w.Result(rs) : w.Done(tok, &H11, rs.Rows.Count)
            Else
                w.Done(tok, If(Context.NoCount OrElse CLng(o) < 0, 1, &H11), Math.Max(0L, CLng(o)))
            End If
        Next
        If failed IsNot Nothing Then w.ErrorTok(50000, 16, Database.Message(failed))
        If inProc Then w.ReturnStatus(0) : w.Done(&HFE, If(failed Is Nothing, 0, 2), 0) Else w.Done(&HFD, If(failed Is Nothing, 0, 2), 0)
    End Sub

    ''' <summary>SqlBulkCopy's first batch: @@trancount, the target's columns, and one collation row per column.</summary>
    Sub BulkMeta(table As String, w As TdsWriter)
        Dim cols As List(Of Col)
        SyncLock Db
            cols = Db.TableColumns(table)
        End SyncLock
        If cols.Count = 0 Then w.ErrorTok(208, 16, "Invalid object name '" & table & "'.") : w.Done(&HFD, 2, 0) : Return
        Dim tranCount As New ResultSet(), coll As New ResultSet()
        tranCount.Cols.Add(New Col With {.Name = "", .Type = New ColType(ColType.INTN, 4)}) : tranCount.Rows.Add({CObj(0L)})
        w.Result(tranCount) : w.Done(&HFD, &H11, 1)
        w.ColMeta(cols) : w.Done(&HFD, &H11, 0) : w.Done(&HFD, 1, 0)
        For Each x In {"colid", "name", "tds_collation", "collation_name"}
            coll.Cols.Add(New Col With {.Name = x, .Type = New ColType(If(x = "colid", ColType.INTN, If(x = "tds_collation", ColType.BIGVARBIN, ColType.NVARCHAR)), If(x = "colid", 4, 128))})
        Next
        For i = 0 To cols.Count - 1
            Dim isText = cols(i).Type.Tds = ColType.NVARCHAR
            coll.Rows.Add({CLng(i + 1), cols(i).Name, If(isText, TdsWriter.Collation, DBNull.Value), If(isText, "SQL_Latin1_General_CP1_CI_AS", DBNull.Value)})
        Next
        w.Result(coll) : w.Done(&HFF, &H11, cols.Count) : w.ReturnStatus(0) : w.Done(&HFE, 1, 0) : w.Done(&HFD, 0, 0)
    End Sub

    ''' <summary>The bulk rows (message type 7): COLMETADATA as the client mirrors it, then ROWs, then DONE.</summary>
    Sub BulkRows(r As TdsReader, w As TdsWriter)
        If r.D(0) <> &H81 Then r.SkipHeaders()
        r.U8()
        Dim n = r.U16(), names As New List(Of String), types As New List(Of ColType), rows As New List(Of Object())
        For i = 1 To n
            r.P += 6 : types.Add(r.TypeInfo()) : names.Add(r.BVar())
        Next
        While r.U8() = &HD1
            rows.Add(types.Select(Function(t) r.Value(t)).ToArray())
        End While
        Dim failed As Exception = Nothing
        SyncLock Db
            Try
                Db.BulkInsert(BulkTable, names, rows)
            Catch ex As Exception
                failed = ex : Db.Rollback()
            End Try
        End SyncLock
        If failed IsNot Nothing Then w.ErrorTok(50000, 16, Database.Message(failed)) : w.Done(&HFD, 2, 0) Else w.Done(&HFD, &H10, rows.Count)
    End Sub
End Class
