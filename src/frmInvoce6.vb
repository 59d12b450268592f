Imports System.IO
Imports System.Net

Public Class frmInvoce6
    Dim leRn As Boolean

    Dim prfilepath As String
    Dim prfileNameCloseExe As String
    Dim prMSSQL As Boolean = True
    Dim prsize As Integer
    Dim str檔案名稱 = "AESKEY.zip"
    ''' <summary>
    ''' Local archive path, fixed when the form is built; the cache check, the download target and
    ''' the unzip source all use it.
    ''' </summary>
    Dim str檔案暫存位置 As String = Fun_Days.Apppath & "\EINV\" & str檔案名稱
    Dim strURL As String = "http://www.vendor-download.example/" & str檔案名稱
    ''' <summary>
    ''' infoReader and filesizeMain are shared by PrDownSys_CloseExe_Http and down_load_file, and
    ''' each size check overwrites them.
    ''' </summary>
    Dim infoReader As System.IO.FileInfo
    Dim filesizeMain As Integer = 0

    Private Sub frmCardMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Prefixes the title with the form name when titletype is set, fills the step combo, then
    ''' calls ShowGrid(-1) so the last row is selected and its key shown.
    ''' </summary>
    Private Sub frmCardMain_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        Dim dt As New DataTable
        Me.Icon = MBastIn.AppFromIcon
        SetFontSize(Me)

        Try
            If PubLoginID.Trim <> "" Then
            End If
            set_invoice_com(ComboINV)
            ShowGrid(-1)
            ms_ttf(Me, "微軟正黑體")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            dt.Dispose()
        End Try
    End Sub
    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Requeries the list, rebinds the grid, then selects row index1, highlights it with LockColor
    ''' and loads its key through ShowData.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal index1 As Integer = -1)
        Dim dt1 As New DataTable
        Dim str1 As String = ""
        Dim str2 As String = ""
        ' An empty combo value adds no step condition, so every step is listed.
        If ComboINV.SelectedValue & "" = "" Then

        Else
            str2 = str2 & " and 目前步驟='" & SqlText(ComboINV.SelectedValue & "") & "'"
        End If
        ' The search text is matched as a substring of any of three columns; an empty box gives
        ' LIKE '%%', which matches every non-null value.
        str1 = " select 申裝編號,發票抬頭,統一編號,企業帳號,目前步驟,摘要 from cardhome.dbo.EZ電子發票 " & _
        " where (企業帳號 like '%" & SqlText(TextBox1.Text.Trim) & "%'" & _
        " or 統一編號 like '%" & SqlText(TextBox1.Text.Trim) & "%'" & _
        " or 發票抬頭 like '%" & SqlText(TextBox1.Text.Trim) & "%')"
        str1 = str1 & str2
        AdoConn1.objCmd.CommandText = str1
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt1)
        DataGridView1.DataSource = dt1
        With DataGridView1
            ' Headers are translated through fw only while the grid's Tag is empty.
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
            ' Widths share (Width - 50) / 5 in the ratios 1, 1.5, 1, 1, 1 and 2.5; a 550-pixel
            ' grid gives 100, 150, 100, 100, 100 and 250, which is 800 in all, because the ratios
            ' add up to eight fifths of the shared 500.
            Dim w1 As Integer = (DataGridView1.Width - 50) / 5
            .Columns(0).Width = w1
            .Columns(1).Width = w1 * 1.5
            .Columns(2).Width = w1
            .Columns(3).Width = w1
            .Columns(4).Width = w1
            .Columns(5).Width = w1 * 2.5
            For I = 0 To .ColumnCount - 1
                .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case I
                    Case 1
                    Case Else
                End Select
            Next
        End With
        dt1.Dispose()
        If DataGridView1.Rows.Count > 0 Then
            ' -1 or an index past the end falls back to the last row; with 3 rows, an index of 5
            ' or -1 both select row 2.
            If index1 = -1 Or index1 >= DataGridView1.RowCount Then index1 = DataGridView1.RowCount - 1
            ShowData(DataGridView1.Rows(index1).Cells(0).Value.ToString)
            DataGridView1.Rows(index1).DefaultCellStyle.BackColor = Fun_Days.LockColor
            DataGridView1.Rows(index1).DefaultCellStyle.SelectionBackColor = Fun_Days.LockColor
            DataGridView1.CurrentCell = DataGridView1.Rows(index1).Cells(0)
        End If
    End Sub

    ''' <summary>
    ''' Loads the record by 申裝編號 and shows its AESKEY in txtTit. Only the first row is read; an id
    ''' with no row makes Rows(0) throw, and a null AESKEY shows as empty text.
    ''' </summary>
    Private Sub ShowData(ByVal by申裝編號 As String)
        Dim dt1 As New DataTable
        Dim str1 As String = ""
        str1 = "select a.* from cardhome.dbo.EZ電子發票 a where a.申裝編號='" & SqlText(by申裝編號) & "'"

        AdoConn1.objCmd.CommandText = str1
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt1)
        txtTit.Text = dt1.Rows(0)!AESKEY.ToString.Trim
        dt1.Dispose()
    End Sub


    Private Sub LinkLabel5_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb(pubhttpMain & "EZfaq.aspx?Vid=E&cid=E3", False)
    End Sub


    ''' <summary>
    ''' Marks the selected application as step 5.4, then reloads at the same index. If the step
    ''' filter no longer matches the row, that index now points at the following row or clamps to
    ''' the last.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim str1 As String = " update cardhome.dbo.EZ電子發票 set 目前步驟='5.4',摘要='註冊EzTooL電子發票平台' where" & _
        " 申裝編號 ='" & SqlText(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString) & "'"
        Try
            AdoConn1.objCmd.CommandText = str1
            AdoConn1.objCmd.ExecuteNonQuery()
            MsgBox_fw("更新成功。", MsgBoxStyle.OkOnly, "")
            ShowGrid(DataGridView1.CurrentRow.Index)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub


    Private Sub LinkOterPay_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://wwwtest.einvoice.nat.gov.tw/index", False)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://www.einvoice.nat.gov.tw/index", False)
    End Sub

    ''' <summary>
    ''' Clears every row's highlight, then highlights the current row and loads its key, mirroring
    ''' what ShowGrid does for the row it selects.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        For I = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Rows(I).DefaultCellStyle.SelectionBackColor = Color.White
        Next
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.BackColor = Fun_Days.LockColor
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = Fun_Days.LockColor

        ShowData(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString)
    End Sub


    Private Sub LinkLabel4_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        GetWeb("http://einvtest.vendor-portal.example/Home/Register", False)
    End Sub


    Private Sub LinkLabel5_LinkClicked_1(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://www.einvoice.nat.gov.tw/index", False)
    End Sub

    Private Sub LinkLabel7_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://wwwtest.einvoice.nat.gov.tw/index", False)
    End Sub

    Private Sub LinkLabel8_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://www.einvoice.nat.gov.tw/index", False)
    End Sub

    ''' <summary>
    ''' The key tools are downloaded only when genKey.bat is not already under EINV\AESKEY;
    ''' otherwise Explorer just opens with it selected.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If My.Computer.FileSystem.FileExists(Fun_Days.Apppath & "\EINV\AESKEY\genKey.bat") Then
            System.Diagnostics.Process.Start("explorer.exe", "/select, " & Fun_Days.Apppath & "\EINV\AESKEY\genKey.bat")
        Else
            PrDownSys_CloseExe_Http()
        End If
    End Sub

    ''' <summary>
    ''' A cached archive is kept only when its length equals the fixed byte count that is also
    ''' checked after downloading; any other length or a missing file starts a fresh download.
    ''' </summary>
    Private Sub PrDownSys_CloseExe_Http()
        Dim unzipMsg As String
        Dim leOk As Boolean = False
        Try

            If My.Computer.FileSystem.FileExists(str檔案暫存位置) = True Then
                infoReader = My.Computer.FileSystem.GetFileInfo(str檔案暫存位置)
                filesizeMain = infoReader.Length
                If filesizeMain = 9908427 Then
                Else
                    down_load_file()
                End If
            Else
                down_load_file()
            End If
            ' Reached only if no exception occurred, so leOk gates the unzip in Finally.
            leOk = True
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ProgressBar1.Visible = False
            ' A failed download has been reported above; its archive is not unpacked.
            If Not leOk Then
            ElseIf ZipFileX(str檔案暫存位置, Fun_Days.Apppath & "\EINV\", unzipMsg) Then
                ' After unpacking into EINV, Explorer opens with genKey.bat selected, as when the
                ' script already existed.
                System.Diagnostics.Process.Start("explorer.exe", "/select, " & Fun_Days.Apppath & "\EINV\AESKEY\genKey.bat")
            Else
                MsgBox_fw("解壓失敗" & strNewLine2 & unzipMsg, MsgBoxStyle.OkOnly, "")
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Streams the archive from strURL to the cache path in 1024-byte chunks on the UI thread. It
    ''' updates ProgressBar1 and calls DoEvents so the form keeps repainting during the read loop.
    ''' </summary>
    Private Sub down_load_file()
        ProgressBar1.Visible = True
        ProgressBar1.Refresh()
        Me.Refresh()
        Dim NetStream As Stream = Nothing
        Dim myWebRequest As HttpWebRequest = DirectCast(WebRequest.Create(strURL), HttpWebRequest)
        ' The response, its stream and the file are closed on every path, an error included.
        Using myWebResponse As HttpWebResponse = DirectCast(myWebRequest.GetResponse, HttpWebResponse)

            Dim lFileSize As Long = myWebResponse.ContentLength
            If ProgressBar1 IsNot Nothing Then
                ' Maximum is one past ContentLength, so the final Value, equal to the bytes read,
                ' stays within range when the reported length is accurate.
                ProgressBar1.Maximum = lFileSize + 1
                Application.DoEvents()
            End If
            NetStream = myWebResponse.GetResponseStream
            ' FileMode.Create replaces any partial or wrong-sized archive left from an earlier
            ' run.
            Using fs As Stream = New FileStream(str檔案暫存位置, FileMode.Create)

                Dim lReadFileSize As Long = 0

                Dim buffer As Byte() = New Byte(1023) {}
                Dim size As Integer = NetStream.Read(buffer, 0, buffer.Length)
                Do While (size > 0)
                    lReadFileSize = lReadFileSize + size
                    Application.DoEvents()
                    fs.Write(buffer, 0, size)


                    If ProgressBar1 IsNot Nothing Then
                        ProgressBar1.Value = lReadFileSize
                        Application.DoEvents()
                    End If
                    size = NetStream.Read(buffer, 0, buffer.Length)
                    Application.DoEvents()
                Loop

            End Using
            NetStream.Close()
        End Using
        ' The written file must have the same fixed length; otherwise an error is raised, which
        ' PrDownSys_CloseExe_Http catches and reports, and the archive is not unpacked.
        If My.Computer.FileSystem.FileExists(str檔案暫存位置) = True Then
            infoReader = My.Computer.FileSystem.GetFileInfo(str檔案暫存位置)
            filesizeMain = infoReader.Length
            If filesizeMain = 9908427 Then
            Else
                Err.Description = "下載檔案失敗。" & str檔案名稱
                Err.Raise(1)
            End If
        Else
            Err.Description = "下載檔案失敗。" & str檔案名稱
            Err.Raise(1)
        End If
        leRn = True

    End Sub
    Private Sub REname_exec()
    End Sub

    ''' <summary>
    ''' Requires non-empty key text, stores it trimmed in AESKEY with step 5.3, then reloads at the
    ''' same index, as Button1 does.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        If txtTit.Text.Trim = "" Then
            MsgBox_fw("請輸入資料。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Dim str1 As String = " update cardhome.dbo.EZ電子發票 set AESKEY = '" & SqlText(txtTit.Text.Trim) & "',目前步驟='5.3',摘要='取得AESKey' where" & _
        " 申裝編號 ='" & SqlText(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString) & "'"
        Try
            AdoConn1.objCmd.CommandText = str1
            AdoConn1.objCmd.ExecuteNonQuery()
            MsgBox_fw("更新成功。", MsgBoxStyle.OkOnly, "")
            ShowGrid(DataGridView1.CurrentRow.Index)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ShowGrid(-1)
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        GetWeb("http://einv.vendor-portal.example/Home/Register", False)
    End Sub
End Class
