''' <summary>
''' Vendor step between the Turnkey approval (4.5) and the test numbers (5.2): staff register and log
''' the chosen application in on the test platform, then 確認 records stage 5 (登錄大平台).
''' </summary>
Public Class frmInvoce4

    Private Sub frmCardMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmCardMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Try
            If PubLoginID.Trim <> "" Then
            End If
            ' The combo is filled before ShowGrid because ShowGrid filters by its SelectedValue.
            set_invoice_com(ComboINV)
            ShowGrid(-1)
            ms_ttf(Me, "微軟正黑體")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists every company's applications matching the keyword and the chosen stage, and marks row
    ''' index1 (-1 or past the end: the last row).
    ''' </summary>
    Private Sub ShowGrid(ByVal index1 As Integer)
        Dim sqlstr As String
        ' Wrapping in % makes a substring match; an empty box gives %%, which matches every
        ' non-NULL value, so the list then holds all companies' rows except any with all three
        ' columns NULL.
        Dim keyword As String = "%" & TextBox1.Text.Trim & "%"
        Using dt1 As New DataTable
            sqlstr = " select 申裝編號,發票抬頭,統一編號,企業帳號,目前步驟,摘要 from cardhome.dbo.EZ電子發票 where (企業帳號 like ? or 統一編號 like ? or 發票抬頭 like ?)"
            AdoConn1.objCmd.Parameters.Clear()
            ' The keyword is added three times because each ? needs its own value, in the order
            ' the marks appear.
            AdoConn1.objCmd.Parameters.AddWithValue("@k1", keyword)
            AdoConn1.objCmd.Parameters.AddWithValue("@k2", keyword)
            AdoConn1.objCmd.Parameters.AddWithValue("@k3", keyword)
            ' Appending "" turns a Nothing SelectedValue into "", so no selection means no stage
            ' filter; its value is added after the keywords because its ? comes last.
            If ComboINV.SelectedValue & "" <> "" Then
                sqlstr &= " and 目前步驟=?"
                AdoConn1.objCmd.Parameters.AddWithValue("@s", ComboINV.SelectedValue & "")
            End If
            ' The Finally clears the shared command's parameters even when Fill throws; the
            ' exception itself goes on to the caller.
            Try
                AdoConn1.objCmd.CommandText = sqlstr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt1)
            Finally
                AdoConn1.objCmd.Parameters.Clear()
            End Try
            DataGridView1.DataSource = dt1
        End Using
        With DataGridView1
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
            ' Column shares add to 8 × w_c while w_c is a fifth of the width less 50 px, so the
            ' columns take 8/5 of that space; a 550 px grid gives w_c 100 and 800 px of columns.
            Dim w_c As Integer = CInt((.Width - 50) / 5)
            .Columns(0).Width = w_c
            .Columns(1).Width = CInt(w_c * 1.5)
            .Columns(2).Width = w_c
            .Columns(3).Width = w_c
            .Columns(4).Width = w_c
            .Columns(5).Width = CInt(w_c * 2.5)
            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            If .Rows.Count > 0 Then
                ' An index outside the rows falls back to the last row; e.g. with 3 rows, -1 and 5
                ' both become 2.
                If index1 < 0 Or index1 >= .Rows.Count Then index1 = .Rows.Count - 1
                .Rows(index1).DefaultCellStyle.BackColor = LockColor
                .Rows(index1).DefaultCellStyle.SelectionBackColor = LockColor
                .CurrentCell = .Rows(index1).Cells(0)
            End If
        End With
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reloads with the current keyword and stage and marks the last row.
        ShowGrid(-1)
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Rows are reset before the CurrentRow check, so a click with no current row clears every
        ' mark.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Rows(i).DefaultCellStyle.SelectionBackColor = Color.White
        Next
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        DataGridView1.CurrentRow.DefaultCellStyle.BackColor = LockColor
        DataGridView1.CurrentRow.DefaultCellStyle.SelectionBackColor = LockColor
    End Sub

    Private Sub LinkOterPay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOterPay.LinkClicked
        GetWeb("Https://wwwtest.einvoice.nat.gov.tw/index", True)
    End Sub

    ''' <summary>
    ''' Moves the chosen application to stage 5 (登錄大平台) and keeps it chosen.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' The row is kept by position, not key: if a stage filter other than 5 is chosen, the
        ' updated row drops out of the reload and the same index then marks the following row, or
        ' the last when past the end.
        Dim index1 As Integer = DataGridView1.CurrentRow.Index
        Try
            ' Stage and summary are written as literals here, whereas frmInvoce3 binds them as
            ' parameters.
            AdoConn1.objCmd.CommandText = " update cardhome.dbo.EZ電子發票 set 目前步驟='5',摘要='登錄大平台' where 申裝編號 =?"
            AdoConn1.objCmd.Parameters.Clear()
            AdoConn1.objCmd.Parameters.AddWithValue("@id", DataGridView1.Rows(index1).Cells(0).Value.ToString)
            AdoConn1.objCmd.ExecuteNonQuery()
            AdoConn1.objCmd.Parameters.Clear()
            MsgBox_fw("更新成功。", MsgBoxStyle.OkOnly, "")
            ShowGrid(index1)
        Catch ex As Exception
            ' Cleared here too, as the exception skipped the clear after ExecuteNonQuery.
            AdoConn1.objCmd.Parameters.Clear()
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
End Class
