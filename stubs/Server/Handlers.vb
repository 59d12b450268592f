' Stand-in for the outside HTTP servers: the SMS gateway (SmSendGet.asp), the e-invoice platform (/InvoiceNumeric) and the download hosts.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Public Module Handlers
    Private ReadOnly FileLock As New Object
    Private msgCount As Integer = 0

    ' SMS gateway. statuscode 1 = accepted (sendsm: 0-4 success), v = invalid number (sendsm: 無效的手機號碼。),
    ' e = username/password missing, k = empty message (both: sendsm Case Else, 傳送失敗。).
    Public Function Sms(query As String) As String
        ' The caller sends encoding=UTF8 and encodes smbody with HttpUtility.UrlEncode (UTF-8); without it the gateway reads Big5.
        Dim enc As Encoding = If(FormValue(query, "encoding", Encoding.UTF8).ToUpperInvariant().Replace("-", "") = "UTF8", Encoding.UTF8, Encoding.GetEncoding(950))
        Dim f As Dictionary(Of String, String) = ParseForm(query, enc)
        If Field(f, "username") = "" OrElse Field(f, "password") = "" Then Return "statuscode=e" & vbCrLf
        Dim dst As String = Field(f, "dstaddr")
        If Not Regex.IsMatch(dst, "^09[0-9]{8}$") Then Return "statuscode=v" & vbCrLf
        Dim text As String = Field(f, "smbody")
        If text.Trim() = "" Then Return "statuscode=k" & vbCrLf
        Dim id As String = DateTime.Now.ToString("yyMMddHHmmss") & Interlocked.Increment(msgCount).ToString("0000")
        Dim line As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & dst & vbTab & OneLine(text)
        SyncLock FileLock
            File.AppendAllText(Path.Combine(DataDir, "sms.log"), line & vbLf, New UTF8Encoding(False))
        End SyncLock
        Return "msgid=" & id & vbCrLf & "statuscode=1" & vbCrLf
    End Function

    ' E-invoice platform: POST form (UTF-8) account, password, track, start, end, type, period. Answers "OK" or the reason.
    Public Function Platform(form As String) As String
        Dim f As Dictionary(Of String, String) = ParseForm(form, Encoding.UTF8)
        Dim account As String = Field(f, "account").Trim(), track As String = Field(f, "track"), period As String = Field(f, "period")
        Dim startNo As String = Field(f, "start"), endNo As String = Field(f, "end"), type As String = Field(f, "type")
        If account = "" OrElse Field(f, "password").Trim() = "" Then Return "帳號或密碼空白。"
        If Not Regex.IsMatch(startNo, "^[0-9]{8}$") OrElse Not Regex.IsMatch(endNo, "^[0-9]{8}$") Then Return "發票起迄號碼須為8位數字。"
        If String.CompareOrdinal(startNo, endNo) > 0 Then Return "發票起號大於迄號。"
        If Not Regex.IsMatch(track, "^[A-Z]{2}$") Then Return "字軌須為兩個大寫英文字母。"
        If Not Regex.IsMatch(period, "^[0-9]{3}(0[1-9]|1[0-2])$") Then Return "發票期別須為民國年月yyyMM。"
        If Not Regex.IsMatch(type, "^0[78]$") Then Return "發票類別錯誤(07/08)。"
        Dim logFile As String = Path.Combine(DataDir, "platform.log")
        SyncLock FileLock
            If File.Exists(logFile) Then
                For Each l As String In File.ReadAllLines(logFile, Encoding.UTF8)
                    Dim c As String() = l.Split(ControlChars.Tab)
                    If c.Length >= 6 AndAlso c(0) = account AndAlso c(1) = track AndAlso c(5) = period AndAlso
                       String.CompareOrdinal(startNo, c(3)) <= 0 AndAlso String.CompareOrdinal(c(2), endNo) <= 0 Then
                        Return "字軌" & track & " 期別" & period & " 號碼" & startNo & "~" & endNo & " 與已設定的 " & c(2) & "~" & c(3) & " 重疊。"
                    End If
                Next
            End If
            File.AppendAllText(logFile, String.Join(vbTab, {OneLine(account), track, startNo, endNo, type, period}) & vbLf, New UTF8Encoding(False))
        End SyncLock
        Return "OK"
    End Function

    ' Download hosts: <dataDir>/files/<host>/<path>, 200 with Content-Length, or 404.
    Public Sub ServeFile(ns As Stream, u As Uri)
        Dim root As String = Path.GetFullPath(Path.Combine(DataDir, "files"))
        Dim rel As String = Uri.UnescapeDataString(u.AbsolutePath).TrimStart("/"c)
        Dim full As String = Path.GetFullPath(Path.Combine(root, u.Host, rel.Replace("/"c, Path.DirectorySeparatorChar)))
        If Not File.Exists(full) Then
            Reply(ns, 404, "Not Found", "404 " & u.AbsoluteUri)
            Return
        End If
        Using fs As New FileStream(full, FileMode.Open, FileAccess.Read, FileShare.Read)
            WriteHead(ns, 200, "OK", "application/octet-stream", fs.Length)
            fs.CopyTo(ns)
        End Using
    End Sub

    ' name=value&... with %XX and + decoded in the given encoding.
    Public Function ParseForm(s As String, enc As Encoding) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each pair As String In s.Split("&"c)
            If pair = "" Then Continue For
            Dim k As Integer = pair.IndexOf("="c)
            Dim name As String = Decode(If(k < 0, pair, pair.Substring(0, k)), enc)
            If Not d.ContainsKey(name) Then d(name) = If(k < 0, "", Decode(pair.Substring(k + 1), enc))
        Next
        Return d
    End Function

    Private Function FormValue(s As String, name As String, enc As Encoding) As String
        Return Field(ParseForm(s, enc), name)
    End Function

    Private Function Decode(s As String, enc As Encoding) As String
        Dim m As New MemoryStream()
        Dim i As Integer = 0
        While i < s.Length
            If s(i) = "+"c Then
                m.WriteByte(32)
            ElseIf s(i) = "%"c AndAlso i + 2 < s.Length AndAlso Uri.IsHexDigit(s(i + 1)) AndAlso Uri.IsHexDigit(s(i + 2)) Then
                m.WriteByte(Convert.ToByte(s.Substring(i + 1, 2), 16))
                i += 2
            Else
                Dim b As Byte() = enc.GetBytes(s(i).ToString())
                m.Write(b, 0, b.Length)
            End If
            i += 1
        End While
        Return enc.GetString(m.ToArray())
    End Function

    Private Function Field(d As Dictionary(Of String, String), name As String) As String
        Return If(d.ContainsKey(name), d(name), "")
    End Function

    Private Function OneLine(s As String) As String
        Return s.Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
    End Function
End Module
