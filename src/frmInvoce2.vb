''' <summary>
''' Lists the current company account's applications from cardhome.dbo.EZ電子發票 in a grid and edits
''' two fields of the selected one. On load, ShowGrid fills the grid, highlights the last row and
''' calls ShowData, which copies that row's 非IC代碼 and 備用3 into txtTit and txtTit2; a cell click
''' moves the highlight and reloads them. Button1 writes both boxes back, sets the row to step 3 and
''' refreshes the grid at the same position. Every query shares AdoConn1's command object, so each
''' method sets CommandText right before running it. The link labels open web pages, and one
''' downloads a zip named after the row's 統一編號 into a folder the user picks.
''' </summary>
Public Class frmInvoce2
    Private Sub frmCardMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

    Private Sub frmCardMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When titletype is true the form's Name is put in brackets before the title; otherwise
        ' the title stays as it is.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Dim dt As New DataTable
        Me.Icon = MBastIn.AppFromIcon()
        SetFontSize(Me)
        Try
            If PubLoginID.Trim() <> "" Then
            End If
            ' -1 makes ShowGrid highlight the last row; with 3 rows that is index 2.
            ShowGrid(-1)
            ms_ttf(Me, "微軟正黑體")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            dt.Dispose()
        End Try
    End Sub


    '關閉
    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the grid with the applications of the logged-in company account and highlights one
    ''' row; an index1 of -1 picks the last row.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal index1 As Integer = -1)
        Dim dt As New DataTable()
        Dim s1 As String = ""


        s1 = ""

        ' Doubling single quotes keeps the account inside the SQL literal, so O'Neil is sent as
        ' O''Neil.
        s1 = " select 申裝編號,發票抬頭,統一編號,企業帳號,目前步驟,摘要 from cardhome.dbo.EZ電子發票 where 企業帳號='" & Replace(PubMSCompUser, "'", "''") & "'"



        ' The adapter's SelectCommand is set again to the shared command so Fill runs this text
        ' and not whatever was set before.
        AdoConn1.objCmd.CommandText = s1
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt)

        Me.DataGridView1.DataSource = dt
        With DataGridView1
            ' Headers are relabelled through fw, and fw_gridhand is called, only while the grid's
            ' Tag is empty.
            If .Tag = "" Then
                .Columns(0).HeaderText = fw("申裝編號")
                .Columns(1).HeaderText = fw("發票抬頭")
                .Columns(2).HeaderText = fw("統一編號")
                .Columns(3).HeaderText = fw("企業帳號")
                .Columns(4).HeaderText = fw("目前步驟")
                .Columns(5).HeaderText = fw("摘要")
                fw_gridhand(Me.DataGridView1)
            End If
            .RowHeadersWidth = 25
            ' For a 550-pixel grid, (550 - 50) / 5 = 100, giving widths 100, 150, 100, 100, 100
            ' and 250; the six columns take 8 units against the 5 the division allows, so they can
            ' be wider than the grid.
            Dim myColWidth As Integer = (DataGridView1.Width - 50) / 5
            .Columns(0).Width = myColWidth
            .Columns(1).Width = myColWidth * 1.5
            .Columns(2).Width = myColWidth
            .Columns(3).Width = myColWidth
            .Columns(4).Width = myColWidth
            .Columns(5).Width = myColWidth * 2.5
            For i As Integer = 0 To .ColumnCount - 1
                ' With sorting off, rows keep the order the query returned, which is the order
                ' index1 and CurrentRow.Index refer to.
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable


                Select Case i
                    Case 1

                End Select
            Next

        End With
        If index1 = -1 Then
            ' On an empty grid this gives -1, but the RowCount check below exits before that index
            ' is used.
            index1 = DataGridView1.RowCount - 1
        End If
        dt.Dispose()
        ' An account without applications has no row to show.
        If DataGridView1.RowCount = 0 Then Exit Sub
        ' Column 0 is 申裝編號, the key ShowData searches on.
        ShowData(DataGridView1.Rows.Item(index1).Cells(0).Value.ToString())
        ' Normal and selection colours are both set to LockColor, so the row looks the same
        ' whether or not it is selected.
        DataGridView1.Rows.Item(index1).DefaultCellStyle.BackColor = LockColor
        DataGridView1.Rows.Item(index1).DefaultCellStyle.SelectionBackColor = LockColor
        DataGridView1.CurrentCell = DataGridView1.Rows.Item(index1).Cells(0)
    End Sub
    Private Sub ShowData(ByVal by申裝編號 As String)
        Dim dt As New DataTable()
        Dim s1 As String = ""


        s1 = ""
        ' If no row matches, the text boxes keep the values of the previously shown application.
        s1 = "select a.* from cardhome.dbo.EZ電子發票 a where 申裝編號='" & Replace(by申裝編號, "'", "''") & "'"
        AdoConn1.objCmd.CommandText = s1
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt)
        If (dt.Rows.Count > 0) Then

            txtTit.Text = dt.Rows(0).Item("非IC代碼").ToString().Trim()
            txtTit2.Text = dt.Rows(0).Item("備用3").ToString().Trim()
        End If
        dt.Dispose()

    End Sub


    Private Sub LinkLabel5_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)


        Fun_App.GetWeb(Fun_Days.pubhttpMain + "EZfaq.aspx?Vid=E&cid=E3", False)
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs)

    End Sub


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The update is keyed on column 0 of the selected row, so nothing can be saved without
        ' one.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        If txtTit.Text.Trim() = "" Then
            MsgBox_fw("請輸入資料。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Dim s1 As String = ""
        ' Along with the two trimmed text values, the row is moved to 目前步驟 '3' with a fixed 摘要;
        ' quotes are doubled as in the queries.
        s1 = " update cardhome.dbo.EZ電子發票 set 非IC代碼 = '" & txtTit.Text.Trim().Replace("'", "''") & "',備用3='" & txtTit2.Text.Trim().Replace("'", "''") & _
            "',目前步驟='3',摘要='申請數位憑證(非IC卡)' where 申裝編號 ='" & _
                    DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString().Replace("'", "''") & "'"

        Try
            AdoConn1.objCmd.CommandText = s1
            AdoConn1.objCmd.ExecuteNonQuery()
            MsgBox_fw("更新成功。", MsgBoxStyle.OkOnly, "")

            ' Reloading at the same index keeps the edited row highlighted and makes ShowData read
            ' back the values just saved.
            ShowGrid(DataGridView1.CurrentRow.Index)

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub


    Private Sub LinkOterPay_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOterPay.LinkClicked
        Fun_App.GetWeb("https://moeacaweb.nat.gov.tw/MOEAEE/MOEACA/ApplyForm.aspx?CardType=3", False)

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        Fun_App.GetWeb("https://moeacaweb.nat.gov.tw/MOEAEE/MOEAPKCS10Apply/active_3.html", False)

    End Sub

    Private Sub DataGridView1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        ' Every row is reset to white first, so afterwards only the clicked row carries LockColor.
        For index As Integer = 0 To (DataGridView1.Rows.Count - 1)

            DataGridView1.Rows.Item(index).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Rows.Item(index).DefaultCellStyle.SelectionBackColor = Color.White
        Next
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub

        DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index).DefaultCellStyle.BackColor = LockColor
        DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = LockColor
        ShowData(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString())


    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        MsgBox_fw("請選擇您要存放檔案的目錄", MsgBoxStyle.OkOnly, "")

        Dim c As String
        Dim fn As String
        Dim defpath As String = ""
        ' defpath starts empty, so the folder dialog opens at its own default; the chosen folder
        ' comes back through the ByRef argument.
        subGetPath(defpath)
        c = ""
        ' Column 2 (統一編號) plus ".zip" names both the remote file and the local file.
        c = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString.Trim() + ".zip"
        fn = "http://www.sample-tools.example/ACSR/" + DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString.Trim() + ".zip"

        If get_webdata(fn, defpath, c) Then
            ' On success Explorer opens with the downloaded zip selected in the chosen folder.
            System.Diagnostics.Process.Start("explorer.exe", "/select, " & defpath & "\" & c)
            MsgBox_fw("您己下載成功，它是zip檔" & strNewLine2 & "請將它解壓縮後再進行憑證申請", MsgBoxStyle.OkOnly, "")
        Else
            MsgBox_fw("您的CSR檔尚未準備好，請至軟體主畫面【諮詢】洽詢。", MsgBoxStyle.OkOnly, "")
        End If



    End Sub

    Private Sub subGetPath(ByRef txt As String)
        Try
            If txt <> "" Then
                Me.fbd.SelectedPath = txt
            End If
            ' The dialog's result is not checked; if the user cancels, SelectedPath keeps its
            ' earlier value and that is returned.
            Me.fbd.ShowDialog()
            txt = Me.fbd.SelectedPath
        Catch ex As Exception
            ShowMsg(Me, ex, Err(), "", False)
        Finally
        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Fun_App.GetWeb("https://moeacaweb.nat.gov.tw/MoeaeeWeb/apply/apply_7.aspx", False)

    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Fun_App.GetWeb("https://moeacaweb.nat.gov.tw/MoeaeeWeb/apply/apply_5.aspx", False)
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Fun_App.GetWeb("http://www.sample-tools.example/images/PING_C1.png", False)

    End Sub
End Class
