''' <summary>
''' Lists rows of cardhome.dbo.EZ電子發票, filtered by a keyword and a 目前步驟 value. It shows the
''' highlighted row's account fields and lets the operator save them or send text messages that move
''' an application between steps. Load calls ShowGrid(-1), which queries the grid, picks a row and
''' calls ShowData to fill the detail boxes by the 申裝編號 in grid column 0. Button1 writes the five
''' account boxes back and sets 目前步驟 to '4.5'. Button4 sends a message through sendsm and only on
''' success sets '2.5'; Button3 only sends a message. Every query shares AdoConn1.objCmd and
''' objAdapt, so each call overwrites CommandText before running.
''' </summary>
Public Class frmInvoce32


    ''' <summary>
    ''' Disposing on FormClosed frees the form and its controls as soon as it closes.
    ''' </summary>
    Private Sub frmCardMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmCardMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When titletype is true the form name is prefixed in brackets; for example, Name
        ' frmInvoce32 and Text "X" give "[frmInvoce32]X".
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        Dim DT As New DataTable
        Me.Icon = MBastIn.AppFromIcon
        SetFontSize(Me)
        Try
            If PubLoginID.Trim <> "" Then

            End If
            ' The combo is set up before ShowGrid runs, because ShowGrid reads
            ' ComboINV.SelectedValue to build its step filter.
            set_invoice_com(Me.ComboINV)
            ShowGrid(-1)
            ms_ttf(Me, "微軟正黑體")

        Catch ex As Exception
            ' Any exception while loading, including one from ShowData, is reported through
            ' ShowMsg instead of stopping the form from opening.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            DT.Dispose()
        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the database and reselects the row at index1, so callers pass the
    ''' current index to keep the same position after an update.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal index1 As Integer = -1)
        Dim DT As New DataTable
        Dim SQLselect As String = ""
        Dim strsql1 As String
        strsql1 = ""
        ' Appending "" turns a Nothing SelectedValue into "", so no choice adds no step filter;
        ' otherwise 目前步驟 must equal the chosen value exactly.
        If ComboINV.SelectedValue & "" = "" Then

        Else
            strsql1 &= " and 目前步驟='" & CStr(ComboINV.SelectedValue & "").Replace("'", "''") & "'"

        End If
        ' The keyword is matched as a substring against three columns joined by OR; an empty box
        ' gives like '%%', which matches any non-null value in those columns.
        SQLselect = " select 申裝編號,發票抬頭,統一編號,企業帳號,目前步驟,摘要 from cardhome.dbo.EZ電子發票  where (企業帳號 like '%" & TextBoxKEY.Text.Trim.Replace("'", "''") & "%' or 統一編號 like '%" & TextBoxKEY.Text.Trim.Replace("'", "''") & "%' or 發票抬頭 like '%" & TextBoxKEY.Text.Trim.Replace("'", "''") & "%')"

        SQLselect += strsql1
        AdoConn1.objCmd.CommandText = SQLselect
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(DT)
        DataGridView1.DataSource = DT
        With DataGridView1
            ' Headers are set by position, so they depend on the column order of the select above.
            If .Tag = "" Then
                .Columns(0).HeaderText = fw("申裝編號")
                .Columns(1).HeaderText = fw("發票抬頭")
                .Columns(2).HeaderText = fw("統一編號")
                .Columns(3).HeaderText = fw("企業帳號")
                .Columns(4).HeaderText = fw("目前步驟")
                .Columns(5).HeaderText = fw("摘要")
                fw_gridhand(DataGridView1)
            End If

            .RowHeadersWidth = 25

            Dim gwidth As Integer
            ' Widths are in units of one fifth of the grid minus 50 pixels, and the six columns
            ' use 8 units in total; with a 650-pixel grid gwidth is 120, giving 120, 180, 120,
            ' 120, 120 and 300, or 960 pixels.
            gwidth = CInt((DataGridView1.Width - 50) / 5)
            .Columns(0).Width = gwidth
            .Columns(1).Width = gwidth * 1.5
            .Columns(2).Width = gwidth
            .Columns(3).Width = gwidth
            .Columns(4).Width = gwidth
            .Columns(5).Width = gwidth * 2.5
            ' With sorting off the row order stays that of the query, so an index passed back to
            ' ShowGrid points to the same position in the new result.
            For s As Integer = 0 To .ColumnCount - 1
                .Columns(s).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case s
                    Case 1
                End Select
            Next
        End With
        DT.Dispose()
        If DataGridView1.Rows.Count > 0 Then
            If index1 = -1 Or index1 >= DataGridView1.RowCount Then
                ' An index of -1 means "no row chosen" and selects the last row, as does an index
                ' whose row has left the result.
                index1 = DataGridView1.RowCount - 1

            End If
            ' Column 0 is 申裝編號, the key the detail panel is loaded by.
            ShowData(DataGridView1.Rows(index1).Cells(0).Value.ToString)
            ' LockColor marks the chosen row; CellClick resets every row to white before applying
            ' it to a new one.
            DataGridView1.Rows(index1).DefaultCellStyle.BackColor = LockColor
            DataGridView1.Rows(index1).DefaultCellStyle.SelectionBackColor = LockColor
            ' Setting CurrentCell makes this row CurrentRow, which Button1, Button3 and Button4
            ' act on.
            DataGridView1.CurrentCell = DataGridView1.Rows(index1).Cells(0)
        Else
            ' cls clears only the five account boxes; TextBoxCELL, TextBoxCODE and Labelsn keep
            ' their earlier text.
            cls()
        End If
    End Sub

    ''' <summary>
    ''' Only the first returned row is read. With no matching row, DT.Rows(0) throws to the caller.
    ''' </summary>
    Private Sub ShowData(ByVal by申裝編號 As String)
        Dim DT As New DataTable
        Dim SQLselect As String = ""
        SQLselect = ""
        ' The lookup is keyed on 申裝編號, so the panel shows the application highlighted in the grid.
        SQLselect = "select a.* from cardhome.dbo.EZ電子發票 a where a.申裝編號='" & Replace(by申裝編號, "'", "''") & "'"
        AdoConn1.objCmd.CommandText = SQLselect
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(DT)
        ' ToString on a DBNull value gives "", so null columns show as empty boxes.
        TextBox1.Text = DT.Rows(0).Item("使用者登入帳號").ToString.Trim
        TextBox2.Text = DT.Rows(0).Item("使用者登入密碼").ToString.Trim
        TextBox3.Text = DT.Rows(0).Item("傳送帳號").ToString.Trim
        TextBox4.Text = DT.Rows(0).Item("傳送密碼").ToString.Trim
        TextBox5.Text = DT.Rows(0).Item("傳送繞送代碼").ToString.Trim

        TextBoxCELL.Text = DT.Rows(0).Item("行動電話").ToString.Trim
        TextBoxCODE.Text = DT.Rows(0).Item("非IC代碼").ToString.Trim
        Labelsn.Text = DT.Rows(0).Item("發票抬頭").ToString.Trim
        DT.Dispose()

    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb(pubhttpMain & "EZfaq.aspx?Vid=E&cid=E3", False)
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strs As String
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' All five boxes must be non-blank after trimming; if any is blank, the prompt is shown
        ' and nothing is written.
        If TextBox1.Text.Trim = "" Or TextBox2.Text.Trim = "" Or TextBox3.Text.Trim = "" Or TextBox4.Text.Trim = "" Or TextBox5.Text.Trim = "" Then
            MsgBox_fw("請輸入資料。", MsgBoxStyle.OkOnly, "")

        Else
            ' The step is set to '4.5' with a fixed summary whatever the previous step was, and
            ' the row is keyed by column 0 of the current grid row.
            strs = " update cardhome.dbo.EZ電子發票 set 使用者登入帳號 = '" & TextBox1.Text.Trim.Replace("'", "''") & _
                                    "',使用者登入密碼 = '" & TextBox2.Text.Trim.Replace("'", "''") & _
                                    "',傳送帳號 = '" & TextBox3.Text.Trim.Replace("'", "''") & _
                                    "',傳送密碼 = '" & TextBox4.Text.Trim.Replace("'", "''") & _
                                    "',傳送繞送代碼 = '" & TextBox5.Text.Trim.Replace("'", "''") & _
                                    "',目前步驟='4.5',摘要='Turnkey帳號核定'" & _
                                    " where 申裝編號 ='" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Replace("'", "''") & "'"

            Try
                AdoConn1.objCmd.CommandText = strs
                AdoConn1.objCmd.ExecuteNonQuery()
                MsgBox_fw("更新成功。", MsgBoxStyle.OkOnly, "")
                ' If the new step no longer matches the ComboINV filter, the row leaves the
                ' result. The same index then selects whichever row moved into it, or the last row
                ' when the index is now past the end.
                ShowGrid(DataGridView1.CurrentRow.Index)

            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            End Try
        End If

    End Sub


    Private Sub LinkOterPay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://wwwtest.einvoice.nat.gov.tw/index", False)
    End Sub

    ''' <summary>
    ''' Runs for header clicks too, which leaves the current row unchanged but reloads its details.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        For h As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(h).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Rows(h).DefaultCellStyle.SelectionBackColor = Color.White
        Next
        ' Every row is reset to white first, so at most one row keeps the LockColor highlight.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub

        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.BackColor = LockColor
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = LockColor

        ShowData(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString)

    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://wwwtest.einvoice.nat.gov.tw/index", False)
    End Sub

    Private Sub LinkLabel5_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://www.einvoice.nat.gov.tw/index", False)
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://wwwtest.einvoice.nat.gov.tw/index", False)
    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://www.einvoice.nat.gov.tw/index", False)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ShowGrid(-1)
    End Sub

    Private Sub TextBoxKEY_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxKEY.KeyPress
        ' Enter in the keyword box runs the same search as Button2, which reloads and selects the
        ' last row.
        If e.KeyChar = Chr(13) Then
            Button2_Click(Me.Button2, System.EventArgs.Empty)
        End If
    End Sub
    Private Sub cls()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim BMSG1 As String = ""
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub

        ' The message names the row's 發票抬頭 from column 1 and is sent to TextBoxCELL, which
        ' ShowData filled from the highlighted row; no database change follows.
        BMSG1 = "EzTooL電子發票:【" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value.ToString & "】請至EzTooL【主畫面】【設定】最下方【電子發票申請進度】執行步驟 5. 註冊、登錄 財政部平台"

        Dim smsUrl As String = ""
        Dim BRstatuscode As String
        Dim BRmsgid As String
        Dim BMsg As String
        ' The phone number and the message body are URL-encoded.
        smsUrl = "http://smexpress.mitake.com.tw:9600/SmSendGet.asp" & _
                            "?encoding=UTF8&username=YOUR_SMS_USERNAME&password=YOUR_SMS_PASSWORD" & _
                            "&dstaddr=" & System.Web.HttpUtility.UrlEncode(TextBoxCELL.Text) & "&DestName=idea&dlvtime=&vldtime=300&smbody=" & _
                            System.Web.HttpUtility.UrlEncode(BMSG1) & _
                            "&response=http://www.portal.example/service/login.aspx"
        BMsg = ""
        BRmsgid = ""
        BRstatuscode = ""
        ' BMsg receives sendsm's reason text, but only a generic success or failure message is
        ' shown.
        If sendsm(smsUrl, BMsg, BRmsgid, BRstatuscode) Then
            MsgBox_fw("傳送成功。", MsgBoxStyle.OkOnly, "")

        Else
            MsgBox_fw("傳送失敗。", MsgBoxStyle.OkOnly, "")
        End If

    End Sub
    ''' <summary>
    ''' Sends the request as a GET, reads the reply with the system default encoding, and takes
    ''' key=value lines from it. BRmsgid and BRstatuscode are returned by reference, and the result
    ''' says whether the status counts as accepted.
    ''' </summary>
    Public Function sendsm(ByVal url As String, ByRef BRMsg As String, ByRef BRmsgid As String, ByRef BRstatuscode As String) As Boolean
        Dim sr As System.IO.StreamReader
        Dim wrs As System.Net.WebResponse
        Dim wrq As System.Net.WebRequest
        Dim s As String
        Dim arrayP() As String
        Dim ArrayP2() As String
        Try
            wrq = System.Net.WebRequest.Create(url)
            wrs = wrq.GetResponse

            ' Pumps pending UI messages, then blocks the UI thread for half a second after
            ' GetResponse returns and before the body is read.
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            sr = New System.IO.StreamReader(wrs.GetResponseStream, System.Text.Encoding.Default)
            s = sr.ReadToEnd
            sr.Close()
            wrs.Close()
            ' Each line is lowercased before matching, and a later matching line overrides an
            ' earlier one. For example, the body "msgid=ABC" CRLF "statuscode=1" yields BRmsgid
            ' "abc" and BRstatuscode "1".
            arrayP = Split(s, vbCrLf)
            For j As Integer = 0 To UBound(arrayP)
                arrayP(j) = arrayP(j).ToLower()
                If arrayP(j).IndexOf("msgid=") >= 0 Then
                    ' Element 1 is the text between the first and second '='; the IndexOf test
                    ' guarantees an '=' exists, so the index is in range.
                    ArrayP2 = Split(arrayP(j), "=")
                    BRmsgid = ArrayP2(1)
                End If
                If arrayP(j).IndexOf("statuscode=") >= 0 Then
                    ArrayP2 = Split(arrayP(j), "=")
                    BRstatuscode = ArrayP2(1)
                End If
            Next
            ' Codes 0 to 4 fall through to Return True. A reply with no statuscode line leaves the
            ' code empty and lands in Case Else.
            Select Case BRstatuscode.Trim.ToLower
                Case "0", "1"
                Case "2", "3"
                Case "4"
                Case "v"
                    BRMsg = "無效的手機號碼。"

                    Return False
                Case "6"
                    BRMsg = "門號有錯誤。"
                    Return False
                Case Else
                    BRMsg = "傳送失敗。"

                    Return False
            End Select
            Return True
        Catch ex As Exception
            ' Any failure, such as a network error, sets the code to "xx", passes the error text
            ' back in BRMsg and returns False.
            BRstatuscode = "xx"
            BRMsg = Err.Description
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The step changes to '2.5' only after the message is accepted. If the update then fails, the
    ''' message has already gone out and ShowMsg reports the error.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim BMSG1 As String = ""
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub

        BMSG1 = "EzTooL電子發票:【" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value.ToString & "】請至EzTooL系統【主畫面】【設定】最下方【電子發票申請進度】執行步驟 3.申請工商憑證(數位)"

        Dim smsUrl As String = ""
        Dim BRstatuscode As String
        Dim BRmsgid As String
        Dim BMsg As String
        smsUrl = "http://smexpress.mitake.com.tw:9600/SmSendGet.asp" & _
                            "?encoding=UTF8&username=YOUR_SMS_USERNAME&password=YOUR_SMS_PASSWORD" & _
                            "&dstaddr=" & System.Web.HttpUtility.UrlEncode(TextBoxCELL.Text) & "&DestName=idea&dlvtime=&vldtime=300&smbody=" & _
                            System.Web.HttpUtility.UrlEncode(BMSG1) & _
                            "&response=http://www.portal.example/service/login.aspx"
        BMsg = ""
        BRmsgid = ""
        BRstatuscode = ""

        Dim strs As String
        If sendsm(smsUrl, BMsg, BRmsgid, BRstatuscode) Then
            strs = " update cardhome.dbo.EZ電子發票 set 目前步驟='2.5',摘要='請用戶申請數位憑證'" & _
                                   " where 申裝編號 ='" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Replace("'", "''") & "'"
            Try
                AdoConn1.objCmd.CommandText = strs
                AdoConn1.objCmd.ExecuteNonQuery()
                MsgBox_fw("傳送成功。", MsgBoxStyle.OkOnly, "")
                ShowGrid(DataGridView1.CurrentRow.Index)

            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            End Try

        Else
            MsgBox_fw("傳送失敗。", MsgBoxStyle.OkOnly, "")
        End If

    End Sub

    Private Sub LinkOterPay_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOterPay.LinkClicked
        GetWeb("https://moeaca.nat.gov.tw/PEXE_MOEACA/ChkCertByOID.CEXE", False)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        GetWeb("https://moeacaweb.nat.gov.tw/MOEAEE/MOEAPKCS10ApplyTest/active_3.html", False)
    End Sub
End Class
