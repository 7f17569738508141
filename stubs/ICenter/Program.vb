' Stands in for the i-Center application server: a plain sign-in and SQL service over HTTP.
'
'   mono ICenter.exe [port] [sqlserver] [users] [databases]
'     port       HTTP port on 127.0.0.1, path /bin                        (default 8000)
'     sqlserver  host,port of the SQL Server stand-in                     (default 127.0.0.1,1433)
'     users      comma-separated user names, compared without case        (default ADMIN)
'     databases  comma-separated database (connection) names             (default ICENTER)
'
' Each request body is one message in the format of stubs/RemObjects (Message.vb); the reply, or a
' fault carrying the error text (HTTP 500), goes back in the same format. Requests run concurrently.
Imports System.IO
Imports System.Net
Imports System.Threading
Imports RemObjects.SDK

Module Program

    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 8000)
        Services.SqlServer = If(args.Length > 1, args(1), "127.0.0.1,1433")
        If args.Length > 2 Then Services.Users = args(2).Split(","c)
        If args.Length > 3 Then Services.Databases = args(3).Split(","c)
        Dim listener As New HttpListener()
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/bin/", port))
        listener.Start()
        Console.WriteLine("ICenter listening on http://127.0.0.1:{0}/bin", port)
        Do
            Dim ctx = listener.GetContext()
            Dim t As New Thread(Sub() Answer(ctx)) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    ''' <summary>Reads the request message, runs it and writes the reply or the fault.</summary>
    Private Sub Answer(ctx As HttpListenerContext)
        Dim body As New MemoryStream(), m As New BinMessage()
        Try
            ctx.Request.InputStream.CopyTo(body) : body.Position = 0
            m.ReadFromStream(body)
            Services.Run(m)
        Catch ex As Exception
            m.InitializeFaultMessage(ex.Message)
            ctx.Response.StatusCode = 500
        End Try
        Try
            Dim reply As New MemoryStream()
            m.WriteToStream(reply)
            ctx.Response.ContentType = "application/octet-stream"
            ctx.Response.ContentLength64 = reply.Length
            reply.WriteTo(ctx.Response.OutputStream)
            ctx.Response.Close()
        Catch ex As Exception ' the client went away
            ctx.Response.Abort()
        End Try
    End Sub

End Module
