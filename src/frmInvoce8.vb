' Lists electronic-invoice applications from the EZ電子發票 table in a grid, filtered by a typed
' keyword and by the current step chosen in ComboINV, and moves the chosen application forward one
' of two steps. ShowGrid fills the grid and calls ShowData for one row, which loads that row's
' mobile number into TextBoxCELL; clicking a cell does the same. Button1 copies a chosen .docx
' into the folder for the row's tax ID and sets the step to 5.7. Button2 texts the number held in
' TextBoxCELL through sendsm and sets the step to 5.8 only when sending succeeds. Both then
' rebuild the grid with ShowGrid, reselecting by row position.
Imports System.IO
Imports System.Text

Public Class frmInvoce8

    Private Sub frmCardMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmCardMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When titletype is true the caption gets the form's Name in brackets in front; otherwise
        ' it is left as it is.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Dim trs As New DataTable
        Me.Icon = MBastIn.AppFromIcon
        Call SetFontSize(Me)
        Try
            If PubLoginID.Trim <> "" Then

            End If
            '------------------------------------------------
            set_invoice_com(ComboINV)
            ' ComboINV has to be filled before this call, because ShowGrid reads its SelectedValue
            ' to build the step filter.
            Call ShowGrid()
            ms_ttf(Me, "微軟正黑體")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            trs.Dispose()

        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reruns the search and highlights one row. Passing index1 lets a caller reselect by position
    ''' after an update.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal index1 As Integer = -1)
        Dim dt2 As New DataTable
        Dim strCmd As String = ""
        Dim strCmd1 As String = ""
        ' An empty or missing step value adds no filter, so every step is listed. Otherwise only
        ' rows whose 目前步驟 equals that value are kept.
        If ComboINV.SelectedValue & "" = "" Then
        Else
            strCmd1 = strCmd1 & " and 目前步驟='" & ComboINV.SelectedValue & "'"
        End If

        ' Single quotes are doubled so the keyword stays inside the SQL literal. An empty keyword
        ' gives LIKE '%%', which matches any row with a non-null value in one of the three
        ' columns.
        Dim keyword As String = TextBox1.Text.Trim.Replace("'", "''")
        strCmd = " select 申裝編號,發票抬頭,統一編號,企業帳號,目前步驟,摘要 from cardhome.dbo.EZ電子發票  where (企業帳號 like '%" & keyword & "%' or 統一編號 like '%" & keyword & "%' or 發票抬頭 like '%" & keyword & "%')"
        strCmd = strCmd & strCmd1
        AdoConn1.objCmd.CommandText = strCmd
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt2)

        With DataGridView1
            .DataSource = dt2


            ' Header captions and fw_gridhand are applied only while the grid's Tag is empty.
            If .Tag = "" Then
                .Columns(0).HeaderText = fw("申裝編號")
                .Columns(1).HeaderText = fw("發票抬頭")
                .Columns(2).HeaderText = fw("統一編號")
                .Columns(3).HeaderText = fw("企業帳號")
                .Columns(4).HeaderText = fw("目前步驟")
                .Columns(5).HeaderText = fw("摘要")

                fw_gridhand(DataGridView1) '----設定表頭置左


            End If
            .RowHeadersWidth = 25

            Dim DataGridW As Integer
            ' The six columns take 1, 1.5, 1, 1, 1 and 2.5 shares, 8 in all, of a fifth of (width
            ' − 50). For a 650-pixel grid the share is 120, so the columns are 120, 180, 120, 120,
            ' 120 and 300, which is 960 pixels. The grid is therefore wider than its view and
            ' scrolls.
            DataGridW = (DataGridView1.Width - 50) / 5
            .Columns(0).Width = DataGridW
            .Columns(1).Width = DataGridW * 1.5
            .Columns(2).Width = DataGridW
            .Columns(3).Width = DataGridW
            .Columns(4).Width = DataGridW
            .Columns(5).Width = DataGridW * 2.5

            ' Sorting is switched off so users cannot reorder rows, which keeps row positions as
            ' the query returned them for the index-based reselect.
            For int1 As Integer = 0 To .ColumnCount - 1
                .Columns(int1).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case int1
                    Case 1
                End Select
            Next
        End With
        dt2.Dispose()
        If DataGridView1.Rows.Count > 0 Then
            ' An index of -1 means "no choice" and selects the last row, as does an index whose row
            ' has left the list.
            If index1 = -1 Or index1 >= DataGridView1.RowCount Then
                index1 = DataGridView1.RowCount - 1
            End If
            ' ShowData looks the application up by its 申裝編號 (column 0).
            Call ShowData(DataGridView1.Rows(index1).Cells(0).Value.ToString())
            ' Both the normal and the selection back colour are set, so the highlight looks the
            ' same whether or not the row is selected.
            DataGridView1.Rows(index1).DefaultCellStyle.BackColor = LockColor
            DataGridView1.Rows(index1).DefaultCellStyle.SelectionBackColor = LockColor
            DataGridView1.CurrentCell = DataGridView1.Rows(index1).Cells(0)
        Else

        End If

    End Sub

    ''' <summary>
    ''' Loads the full record for one 申裝編號 and keeps only its mobile number, which Button2 later
    ''' sends to.
    ''' </summary>
    Private Sub ShowData(ByVal by申裝編號 As String)
        Dim dt3 As New DataTable
        Dim strcmd As String = ""
        strcmd = ""
        strcmd = "select a.* from cardhome.dbo.EZ電子發票 a where a.申裝編號='" & Replace(by申裝編號, "'", "''") & "'"

        AdoConn1.objCmd.CommandText = strcmd
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt3)
        ' Only the first matching row is read, and the number is trimmed before display.
        TextBoxCELL.Text = dt3.Rows(0).Item("行動電話").ToString.Trim
        dt3.Dispose()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb(pubhttpMain & "EZfaq.aspx?Vid=E&cid=E3", False)
    End Sub


    ''' <summary>
    ''' Stores the chosen Word file as the row's turnkey document and advances the row to step 5.7.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim STR_File As String = ""
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' Without a chosen report the stored one is kept and the step stays as it is.
        If Not My.Computer.FileSystem.FileExists(lblFile.Text.Trim) Then
            MsgBox_fw("請先選取檔案!!", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Dim EPATH As String = ""
        ' Cell 2 holds the tax ID. It picks the folder through E_PATH and names the file, so tax
        ' ID 12345678 gives 12345678Turnkey.docx.
        EPATH = E_PATH(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString)
        Dim Strcmd As String
        ' The old copy is deleted before the chosen file is copied in its place.
        If My.Computer.FileSystem.FileExists(EPATH & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString & "Turnkey.docx") Then
            My.Computer.FileSystem.DeleteFile(EPATH & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString & "Turnkey.docx")
        End If
        ' The copy runs only when no old copy remains after the delete, and it overwrites if one
        ' appears in between.
        If My.Computer.FileSystem.FileExists(EPATH & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString & "Turnkey.docx") Then
        Else
            If My.Computer.FileSystem.FileExists(lblFile.Text.Trim) Then
                My.Computer.FileSystem.CopyFile(lblFile.Text.Trim, EPATH & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString & "Turnkey.docx", True)
            End If
        End If


        ' The update is keyed by 申裝編號 (cell 0), while the file name uses the tax ID (cell 2).
        Strcmd = " update cardhome.dbo.EZ電子發票 set 目前步驟='5.7',摘要='發票列印自我檢測' where 申裝編號 ='" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString & "'"

        Try
            AdoConn1.objCmd.CommandText = Strcmd
            AdoConn1.objCmd.ExecuteNonQuery()
            MsgBox_fw("更新成功。", MsgBoxStyle.OkOnly, "")
            ' Reselects by position, not by key. With a step filter active, the updated row leaves
            ' the list, so the same index may point at another row or past the end (the last row).
            Call ShowGrid(DataGridView1.CurrentRow.Index)
        Catch x As System.Exception
            ShowMsg(Me, x, Err, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' Opens Explorer with the row's &lt;tax ID&gt;.csv selected, in the same E_PATH folder Button1
    ''' writes to.
    ''' </summary>
    Private Sub LinkOterPay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOterPay.LinkClicked
        Dim FilePATH As String = ""
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        FilePATH = E_PATH(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString)
        Process.Start("explorer.exe", "/select, " & FilePATH & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString & ".csv")


    End Sub

    ''' <summary>
    ''' Clears the highlight from every row, then highlights the clicked row and reloads its mobile
    ''' number so TextBoxCELL matches the highlighted row.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        For int1 As Integer = 0 To DataGridView1.Rows.Count - 1

            DataGridView1.Rows(int1).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Rows(int1).DefaultCellStyle.SelectionBackColor = Color.White

        Next
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.BackColor = LockColor
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = LockColor
        Me.ShowData(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString)

    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        GetWeb("http://invoice-check.example/Test", False)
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

    ''' <summary>
    ''' Only a .docx path is put in lblFile. Cancelling keeps the previous path, which Button1
    ''' checks for existence.
    ''' </summary>
    Private Sub btnC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnC1.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        OpenFileDialog1.Filter = "Word Files(*.docx)|*.docx"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblFile.Text = OpenFileDialog1.FileName
            lblFile.Refresh()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reruns the search with the current keyword and step filter and, with no index, highlights
    ''' the last row.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call ShowGrid()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        GetWeb("http://invoice-check.example/B2P/", False)
    End Sub

    Private Sub LinkLabel5_LinkClicked_2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        GetWeb("Https://wwwtest.einvoice.nat.gov.tw/index", False)
    End Sub

    ''' <summary>
    ''' Texts the number held in TextBoxCELL, set by the last ShowData call, and advances the row to
    ''' step 5.8 only when sendsm reports success.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '-----------簡訊通知上線檢測----------------
        Dim BT_msg As String = ""
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' Cell 1 holds the invoice title, which is quoted in the message.
        BT_msg = "EzTooL電子發票:【" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value.ToString & "】請至EzTooL系統【主畫面】【設定】最下方【電子發票申請進度】執行步驟 6.申請正式字軌"
        Dim Url As String = ""
        ' The phone number and the body are URL-encoded; the body to match encoding=UTF8.
        Url = "http://smexpress.mitake.com.tw:9600/SmSendGet.asp?encoding=UTF8&username=YOUR_SMS_USERNAME&password=YOUR_SMS_PASSWORD&dstaddr=" & System.Web.HttpUtility.UrlEncode(Me.TextBoxCELL.Text) & "&DestName=idea&dlvtime=&vldtime=300&smbody=" & System.Web.HttpUtility.UrlEncode(BT_msg) & "&response=http://portal.example/login.aspx"

        Dim msgid As String = ""
        Dim msg_str As String = ""
        Dim BRm_status As String = ""
        Dim Strcmd As String
        ' The message and message ID returned through sendsm are not shown. A failure only gives
        ' the generic notice and leaves the step unchanged.
        If sendsm(Url, msg_str, msgid, BRm_status) Then
            Strcmd = " update cardhome.dbo.EZ電子發票 set 目前步驟='5.8',摘要='請用戶將文件列印送件' where 申裝編號 ='" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString & "'"
            Try
                AdoConn1.objCmd.CommandText = Strcmd
                AdoConn1.objCmd.ExecuteNonQuery()
                MsgBox_fw("傳送成功。", MsgBoxStyle.OkOnly, "")
                Call ShowGrid(DataGridView1.CurrentRow.Index)
            Catch x As System.Exception
                ShowMsg(Me, x, Err, "", False)
            End Try
        Else
            MsgBox_fw("傳送失敗。", MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>
    ''' Sends one GET request and parses the reply as CRLF-separated key=value lines. It returns
    ''' True only for status codes 0 to 4, and returns the message ID, status code and a failure
    ''' text through the ByRef arguments.
    ''' </summary>
    Public Function sendsm(ByVal url As String, ByRef BRMsg As String, ByRef BRmsgid As String, ByRef BRstatuscode As String) As Boolean
        Try
            Dim html As String
            Dim TmpLog() As String
            Dim tempStr() As String
            Dim web_Req As System.Net.WebRequest = System.Net.WebRequest.Create(url)
            Dim web_Res As System.Net.WebResponse = web_Req.GetResponse()
            ' The reply has already arrived at this point. DoEvents keeps the form responsive, and
            ' the thread then pauses half a second before the body is read.
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            ' The body is decoded with the system's default ANSI code page, not with UTF-8.
            Dim stm As StreamReader = New StreamReader(web_Res.GetResponseStream, System.Text.Encoding.Default)
            html = stm.ReadToEnd()
            stm.Close()
            web_Res.Close()
            TmpLog = Split(html, vbCrLf)
            For i As Integer = 0 To UBound(TmpLog)
                ' Lines are lowercased first so the key matches in any case, but this also
                ' lowercases the returned msgid and status values.
                TmpLog(i) = TmpLog(i).ToLower
                If TmpLog(i).IndexOf("msgid=") >= 0 Then
                    ' The value is the segment after the first '=', so "msgid=123" gives "123".
                    tempStr = Split(TmpLog(i), "=")
                    BRmsgid = tempStr(1)
                End If

                If TmpLog(i).IndexOf("statuscode=") >= 0 Then
                    tempStr = Split(TmpLog(i), "=")
                    BRstatuscode = tempStr(1)
                End If
            Next
            ' With no statuscode line the value stays as the caller passed it. From Button2 that
            ' is empty, which falls to Case Else and fails.
            Select Case BRstatuscode.Trim.ToLower
                Case "0", "1", "2", "3", "4"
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
            ' Any exception, including a network or HTTP error from GetResponse, is reported as
            ' status "xx" with the error text in BRMsg.
            BRstatuscode = "xx"
            BRMsg = Err.Description
            Return False
        End Try
    End Function

End Class
