' Stand-in for EZInvoice.Class1, the e-invoice platform client (only fun_Add_InvoiceNumeric, as called by frmInvoceC).
Namespace EZInvoice
    Public Class Class1
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sends one invoice-number range to the platform: POST &lt;url&gt;/InvoiceNumeric with UTF-8 form fields
        ''' account, password, start, end, track, type, period. The platform answers "OK" or the reason for refusing.
        ''' </summary>
        Public Function fun_Add_InvoiceNumeric(url As String, account As String, password As String, startNo As String, endNo As String,
                                               track As String, invType As String, period As String, ByRef errMsg As String) As Boolean
            errMsg = ""
            Dim target As Uri = Nothing
            If Not Uri.TryCreate((url & "").Trim().TrimEnd("/"c) & "/InvoiceNumeric", UriKind.Absolute, target) OrElse
               (target.Scheme <> Uri.UriSchemeHttp AndAlso target.Scheme <> Uri.UriSchemeHttps) Then
                errMsg = "發票平台網址錯誤:" & url
                Return False
            End If
            Try
                Dim form As New System.Collections.Specialized.NameValueCollection()
                form("account") = account
                form("password") = password
                form("start") = startNo
                form("end") = endNo
                form("track") = track
                form("type") = invType
                form("period") = period
                Dim answer As String
                Using wc As New System.Net.WebClient()
                    answer = System.Text.Encoding.UTF8.GetString(wc.UploadValues(target, "POST", form)).Trim()
                End Using
                If answer = "OK" Then Return True
                errMsg = If(answer = "", "發票平台沒有回應。", answer)
                Return False
            Catch ex As System.Net.WebException When ex.Response IsNot Nothing
                Using r As New System.IO.StreamReader(ex.Response.GetResponseStream(), System.Text.Encoding.UTF8)
                    errMsg = r.ReadToEnd().Trim()
                End Using
                If errMsg = "" Then errMsg = ex.Message
                Return False
            Catch ex As Exception
                errMsg = ex.Message
                Return False
            End Try
        End Function
    End Class
End Namespace
