' Stand-in for the outside servers: HTTP proxy entry point (SMS gateway, e-invoice platform, download hosts) and SMTP listener.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module Program
    Public DataDir As String

    ' mono StubServer.exe <dataDir> [httpPort] [smtpPort]
    Public Function Main(args As String()) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: mono StubServer.exe <dataDir> [httpPort=18080] [smtpPort=2525]")
            Return 2
        End If
        DataDir = Path.GetFullPath(args(0))
        Dim httpPort As Integer = If(args.Length > 1, CInt(args(1)), 18080)
        Dim smtpPort As Integer = If(args.Length > 2, CInt(args(2)), 2525)
        Directory.CreateDirectory(Path.Combine(DataDir, "files"))
        Directory.CreateDirectory(Path.Combine(DataDir, "mail"))
        Dim httpL As New TcpListener(IPAddress.Loopback, httpPort)
        Dim smtpL As New TcpListener(IPAddress.Loopback, smtpPort)
        httpL.Start()
        smtpL.Start()
        Console.WriteLine("StubServer: http proxy 127.0.0.1:" & httpPort & ", smtp 127.0.0.1:" & smtpPort & ", data " & DataDir)
        Dim t As New Thread(Sub() AcceptLoop(smtpL, AddressOf SmtpServer.Handle))
        t.Start()
        AcceptLoop(httpL, AddressOf HandleHttp)
        Return 0
    End Function

    ' Every connection gets its own thread.
    Private Sub AcceptLoop(listener As TcpListener, handler As ParameterizedThreadStart)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(handler)
            t.IsBackground = True
            t.Start(client)
        Loop
    End Sub

    ' One request per connection (answered with Connection: close). Proxy requests carry an absolute URL.
    Private Sub HandleHttp(o As Object)
        Dim client As TcpClient = o
        Try
            Using client
                Dim ns As NetworkStream = client.GetStream()
                ns.ReadTimeout = 60000
                Dim rd As New BufferedStream(ns)
                Dim reqLine As String = ReadText(rd)
                If reqLine Is Nothing Then Return
                Dim parts As String() = reqLine.Split(" "c)
                Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Do
                    Dim h As String = ReadText(rd)
                    If h Is Nothing OrElse h = "" Then Exit Do
                    Dim k As Integer = h.IndexOf(":"c)
                    If k > 0 Then headers(h.Substring(0, k).Trim()) = h.Substring(k + 1).Trim()
                Loop
                If parts.Length <> 3 Then Reply(ns, 400, "Bad Request", "bad request line") : Return
                Dim method As String = parts(0).ToUpperInvariant()
                Dim target As String = parts(1)
                If target.StartsWith("/") AndAlso headers.ContainsKey("Host") Then target = "http://" & headers("Host") & target
                Dim u As Uri = Nothing
                ' A proxy CONNECT request carries host:port rather than an http URL, so HTTPS
                ' tunnelling is answered with 400 here instead of a tunnel being opened.
                If Not Uri.TryCreate(target, UriKind.Absolute, u) OrElse u.Scheme <> "http" Then Reply(ns, 400, "Bad Request", "absolute http URL expected") : Return
                Dim body As Byte() = {}
                If headers.ContainsKey("Content-Length") Then
                    If headers.ContainsKey("Expect") Then WriteAscii(ns, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                    body = ReadExact(rd, CInt(headers("Content-Length")))
                ElseIf headers.ContainsKey("Transfer-Encoding") Then
                    Reply(ns, 411, "Length Required", "Content-Length required") : Return
                End If
                Dim q As Integer = target.IndexOf("?"c)
                Dim query As String = If(q >= 0, target.Substring(q + 1).Split("#"c)(0), "")
                Dim p As String = u.AbsolutePath
                If u.Host = "smexpress.mitake.com.tw" AndAlso p.Equals("/SmSendGet.asp", StringComparison.OrdinalIgnoreCase) Then
                    If method <> "GET" Then Reply(ns, 405, "Method Not Allowed", "") : Return
                    Reply(ns, 200, "OK", Handlers.Sms(query))
                ElseIf p.Equals("/InvoiceNumeric", StringComparison.OrdinalIgnoreCase) Then
                    If method <> "POST" Then Reply(ns, 405, "Method Not Allowed", "POST form fields expected") : Return
                    Reply(ns, 200, "OK", Handlers.Platform(Encoding.ASCII.GetString(body)))
                ElseIf method = "GET" Then
                    Handlers.ServeFile(ns, u)
                Else
                    Reply(ns, 405, "Method Not Allowed", "")
                End If
            End Using
        Catch ex As Exception
            ' Client went away or sent garbage; nothing to record.
        End Try
    End Sub

    Public Sub Reply(ns As Stream, code As Integer, reason As String, text As String)
        Dim b As Byte() = Encoding.UTF8.GetBytes(text)
        WriteHead(ns, code, reason, "text/plain; charset=utf-8", b.Length)
        ns.Write(b, 0, b.Length)
    End Sub

    Public Sub WriteHead(ns As Stream, code As Integer, reason As String, contentType As String, length As Long)
        WriteAscii(ns, "HTTP/1.1 " & code & " " & reason & vbCrLf & "Content-Type: " & contentType & vbCrLf &
                   "Content-Length: " & length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
    End Sub

    Public Sub WriteAscii(ns As Stream, s As String)
        Dim b As Byte() = Encoding.ASCII.GetBytes(s)
        ns.Write(b, 0, b.Length)
    End Sub

    ' One line without its CR LF; Nothing at end of stream.
    Public Function ReadLine(s As Stream) As Byte()
        Dim m As New MemoryStream()
        Do
            Dim c As Integer = s.ReadByte()
            If c < 0 Then Return If(m.Length = 0, Nothing, m.ToArray())
            If c = 10 Then Exit Do
            m.WriteByte(CByte(c))
            If m.Length > 1048576 Then Throw New IOException("line too long")
        Loop
        Dim b As Byte() = m.ToArray()
        If b.Length > 0 AndAlso b(b.Length - 1) = 13 Then Array.Resize(b, b.Length - 1)
        Return b
    End Function

    Public Function ReadText(s As Stream) As String
        Dim b As Byte() = ReadLine(s)
        Return If(b Is Nothing, Nothing, Encoding.UTF8.GetString(b))
    End Function

    Private Function ReadExact(s As Stream, n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got As Integer = 0
        While got < n
            Dim r As Integer = s.Read(b, got, n - got)
            If r <= 0 Then Throw New IOException("body cut short")
            got += r
        End While
        Return b
    End Function
End Module
