' Stand-in for the outside mail server: minimal SMTP that stores each message's DATA as <dataDir>/mail/<timestamp>-<n>.eml.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module SmtpServer
    Private mailCount As Integer = 0

    Public Sub Handle(o As Object)
        Dim client As TcpClient = o
        Try
            Using client
                Dim ns As NetworkStream = client.GetStream()
                ns.ReadTimeout = 300000
                Dim rd As New BufferedStream(ns)
                Dim haveFrom As Boolean = False, rcpts As Integer = 0
                Say(ns, "220 127.0.0.1 StubServer SMTP ready")
                Do
                    Dim line As String = ReadText(rd)
                    If line Is Nothing Then Exit Do
                    Dim verb As String = line.Split(" "c)(0).ToUpperInvariant()
                    Select Case verb
                        Case "HELO"
                            Say(ns, "250 127.0.0.1")
                        Case "EHLO"
                            Say(ns, "250-127.0.0.1" & vbCrLf & "250 8BITMIME")
                        Case "MAIL"
                            ' The address after MAIL FROM: or RCPT TO: is neither checked nor
                            ' kept, and the stored .eml is the DATA alone, without the Received
                            ' line an SMTP relay adds to each message it accepts.
                            If Not line.ToUpperInvariant().StartsWith("MAIL FROM:") Then Say(ns, "501 Syntax: MAIL FROM:<address>") : Continue Do
                            haveFrom = True : rcpts = 0
                            Say(ns, "250 OK")
                        Case "RCPT"
                            If Not haveFrom Then Say(ns, "503 MAIL first") : Continue Do
                            If Not line.ToUpperInvariant().StartsWith("RCPT TO:") Then Say(ns, "501 Syntax: RCPT TO:<address>") : Continue Do
                            rcpts += 1
                            Say(ns, "250 OK")
                        Case "DATA"
                            If rcpts = 0 Then Say(ns, "503 RCPT first") : Continue Do
                            Say(ns, "354 End data with <CR><LF>.<CR><LF>")
                            Dim m As New MemoryStream()
                            Do
                                Dim b As Byte() = ReadLine(rd)
                                If b Is Nothing Then Return
                                If b.Length = 1 AndAlso b(0) = 46 Then Exit Do
                                Dim skip As Integer = If(b.Length > 0 AndAlso b(0) = 46, 1, 0)
                                m.Write(b, skip, b.Length - skip)
                                m.Write(New Byte() {13, 10}, 0, 2)
                            Loop
                            Dim name As String = DateTime.Now.ToString("yyyyMMddHHmmss") & "-" & Interlocked.Increment(mailCount) & ".eml"
                            File.WriteAllBytes(Path.Combine(DataDir, "mail", name), m.ToArray())
                            haveFrom = False : rcpts = 0
                            Say(ns, "250 OK queued as " & name)
                        Case "RSET"
                            haveFrom = False : rcpts = 0
                            Say(ns, "250 OK")
                        Case "NOOP"
                            Say(ns, "250 OK")
                        Case "QUIT"
                            Say(ns, "221 Bye")
                            Exit Do
                        Case Else
                            Say(ns, "502 Command not implemented")
                    End Select
                Loop
            End Using
        Catch ex As Exception
            ' Client went away; nothing to record.
        End Try
    End Sub

    Private Sub Say(ns As Stream, s As String)
        WriteAscii(ns, s & vbCrLf)
    End Sub
End Module
