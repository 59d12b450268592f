Imports BRASANOR.Fun_Days
Public Class frmInvoceB
    ''' <summary>
    ''' Disposing the form here releases its controls and the grid's bound data once the window has
    ''' closed.
    ''' </summary>
    Private Sub frmCardMain_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the title, icon and font size first. It then fills the grid and marks its last row,
    ''' and applies the font family as the final step.
    ''' </summary>
    Private Sub frmCardMain_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Me.Name is set to "frmInvoceA" in the designer, so that name is what appears in the
        ' brackets.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Dim myDT As DataTable = New DataTable
        Me.Icon = MBastIn.AppFromIcon
        Call Fun_frmAuto.SetFontSize(Me)
        Try
            With Me
                If PubLoginID.Trim <> "" Then
                End If
                ' Passing -1 makes ShowGrid pick the last row, which in turn sets Button1's
                ' caption through ShowData.
                Call Me.ShowGrid(-1)
                Call ms_ttf(Me, "微軟正黑體") '最後換,不能中斷
            End With
        Catch ex As Exception
            ' Any error from the query or grid layout goes to ShowMsg instead of escaping Load, so
            ' the form still opens.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            myDT.Dispose()
        End Try
    End Sub
    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads every row for the current enterprise account, names and sizes the columns, then
    ''' marks the row at index1 and shows it through ShowData. A caller's index must fall within the
    ''' reloaded row count.
    ''' </summary>
    Private Sub ShowGrid(Optional index1 As Integer = -1)
        Dim i As Integer
        Dim myString As String
        Dim myDT As DataTable = New DataTable
        myString = ""
        ' Doubling single quotes keeps the account inside the SQL string literal.
        myString = " select 申裝編號,發票抬頭,統一編號,企業帳號,目前步驟,摘要 from cardhome.dbo.EZ電子發票 where 企業帳號='" & Replace(PubMSCompUser, "'", "''") & "'"
        ' AdoConn1's command object is also used by ShowData and Button1_Click, so each caller
        ' sets CommandText just before running it.
        AdoConn1.objCmd.CommandText = myString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(myDT)
        ' Binding creates the columns from the query, so columns 0 to 5 follow the order of the
        ' select list that the header and width code below depends on.
        DataGridView1.DataSource = myDT
        With DataGridView1
            ' In VB a Nothing Tag also equals "", so headers are renamed whenever no Tag has been
            ' set.
            If .Tag = "" Then
                .Columns(0).HeaderText = Fun_frmAuto.fw("申裝編號")
                .Columns(1).HeaderText = Fun_frmAuto.fw("發票抬頭")
                .Columns(2).HeaderText = Fun_frmAuto.fw("統一編號")
                .Columns(3).HeaderText = Fun_frmAuto.fw("企業帳號")
                .Columns(4).HeaderText = Fun_frmAuto.fw("目前步驟")
                .Columns(5).HeaderText = Fun_frmAuto.fw("摘要")
                Fun_frmAuto.fw_gridhand(DataGridView1)
            End If
            .RowHeadersWidth = 25
            ' For a 702-pixel grid, i = CInt(652 / 5) = 130, giving widths 130, 195, 130, 130, 130
            ' and 325 (1040 in all), wider than the grid itself.
            i = CInt((DataGridView1.Width - 50) / 5)
            .Columns(0).Width = i
            .Columns(1).Width = CInt(i * 1.5)
            .Columns(2).Width = i
            .Columns(3).Width = i
            .Columns(4).Width = i
            .Columns(5).Width = CInt(i * 2.5)

            Dim j As Integer
            ' Every column is made not sortable, so clicking a header cannot reorder the rows away
            ' from the query order.
            For j = 0 To .ColumnCount - 1
                .Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case j
                    Case 1
                End Select
            Next
        End With
        ' An index of -1 means "use the last row". With no rows there is no row to mark.
        If index1 = -1 Then index1 = DataGridView1.RowCount - 1
        myDT.Dispose()
        If DataGridView1.RowCount = 0 Then Exit Sub
        ' Column 0 holds 申裝編號, the key ShowData uses to fetch the full record.
        Call ShowData(DataGridView1.Rows(index1).Cells(0).Value.ToString)
        ' The row gets LockColor for both its normal and selected states, so it looks the same
        ' whether or not it is selected.
        DataGridView1.Rows(index1).DefaultCellStyle.BackColor = LockColor
        DataGridView1.Rows(index1).DefaultCellStyle.SelectionBackColor = LockColor
        ' Setting CurrentCell makes this row the CurrentRow that Button1_Click and
        ' DataGridView1_CellClick read.
        DataGridView1.CurrentCell = DataGridView1.Rows(index1).Cells(0)
    End Sub
    ''' <summary>
    ''' Looks up one application by 申裝編號 and puts its invoice title into Button1's caption, so the
    ''' button names the record it will update.
    ''' </summary>
    Private Sub ShowData(ByVal by申裝編號 As String)
        Dim Mystring As String
        Dim myDT As DataTable = New DataTable
        Mystring = ""
        Mystring = "select a.* from cardhome.dbo.EZ電子發票 a where " & _
        "a.申裝編號='" & Replace(by申裝編號, "'", "''") & "'"
        AdoConn1.objCmd.CommandText = Mystring
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        ' The key comes from a row the grid has just loaded, and Rows(0) takes the first matching
        ' record.
        AdoConn1.objAdapt.Fill(myDT)
        ' Keyed by 申裝編號, so the title is that of the chosen application.
        Button1.Text = myDT.Rows(0).Item("發票抬頭").ToString.Trim & " 登錄完成"

        myDT.Dispose()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' The address is pubhttpMain followed by a fixed FAQ page and query string.
        Call GetWeb(pubhttpMain + "EZfaq.aspx?Vid=E&cid=E3", False)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Marks the application in the current row as registered, then reloads the grid. It does
    ''' nothing when there is no current row.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim sql1 As String
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' The step is stored as the text '7', and the row is picked by the 申裝編號 in column 0 of
        ' the current row.
        sql1 = " update cardhome.dbo.EZ電子發票 set 目前步驟='7',摘要='登錄正式大平台'" & _
        " where 申裝編號 ='" & Replace(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString, "'", "''") & "'"
        Try
            AdoConn1.objCmd.CommandText = sql1
            AdoConn1.objCmd.ExecuteNonQuery()

            Fun_Days.MsgBox_fw("更新成功。", MsgBoxStyle.OkOnly, "")
            ' Reloading at the same index keeps the updated row marked and selected. On an error
            ' the catch runs instead and the grid is left as it was.
            Call ShowGrid(DataGridView1.CurrentRow.Index)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub LinkOterPay_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOterPay.LinkClicked
        ' Opens the public e-invoice platform page; LinkLabel4 and LinkLabel7 open the same
        ' address.
        Call GetWeb("Https://www.einvoice.nat.gov.tw/index", True)
    End Sub

    ''' <summary>
    ''' Resets every row to white, then marks the clicked row and shows its record. A click
    ''' therefore moves the highlight that ShowGrid or an earlier click set.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim i As Integer
        ' Clears every row first so only the clicked row keeps LockColor.
        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Rows(i).DefaultCellStyle.SelectionBackColor = Color.White
        Next
        ' With no current row, only the reset to white happens.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.BackColor = LockColor
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = LockColor
        ShowData(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString)
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Call GetWeb("Https://www.einvoice.nat.gov.tw/index", True)
    End Sub

    Private Sub LinkLabel7_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Call GetWeb("Https://www.einvoice.nat.gov.tw/index", True)
    End Sub
End Class
