''' <summary>
''' User step 4: lists the company's applications; 確認 records that the chosen one has sent its
''' e-invoice application form (stage 4).
''' </summary>
Public Class frmInvoce3
    ' The stage and summary 確認 records; frmInvoce9 sets its own.
    Protected Stage As String = "4"
    Protected Summary As String = "電子發票使用申請表送件"

    Private Sub frmCardMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

    Private Sub frmCardMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = MBastIn.AppFromIcon()
        SetFontSize(Me)
        Try
            If PubLoginID.Trim() <> "" Then
            End If
            ' With the default empty key the last row is marked, unless some row's 申裝編號 is itself
            ' empty.
            ShowGrid()
            ms_ttf(Me, "微軟正黑體")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the grid with the company's applications and makes the one whose 申裝編號 is key current;
    ''' without it, the last row. The row is found by key because the order of rows is not fixed.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal key As String = "")
        Dim dt As New DataTable()
        Try
            AdoConn1.objCmd.CommandText = " select 申裝編號,發票抬頭,統一編號,企業帳號,目前步驟,摘要 from cardhome.dbo.EZ電子發票 where 企業帳號=?"
            AdoConn1.objCmd.Parameters.Clear()
            ' Only rows of the company account held in PubMSCompUser are listed, unlike the
            ' all-company search in frmInvoce4.
            AdoConn1.objCmd.Parameters.AddWithValue("@user", PubMSCompUser)
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)
        Finally
            AdoConn1.objCmd.Parameters.Clear()
        End Try
        DataGridView1.DataSource = dt
        With DataGridView1
            ' The header block runs only while the grid's Tag is empty; VB compares Nothing equal
            ' to "", so an untouched grid qualifies.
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
            ' Six columns share eight units of the width less 50 px (1.5+1.5+1+1+1+2); an 850 px
            ' grid gives units of 100 and widths 150,150,100,100,100,200. RowHeadersWidth takes 25
            ' of the 50.
            Dim myColWidth As Integer = CInt((.Width - 50) / 8)
            .Columns(0).Width = CInt(myColWidth * 1.5)
            .Columns(1).Width = CInt(myColWidth * 1.5)
            .Columns(2).Width = myColWidth
            .Columns(3).Width = myColWidth
            .Columns(4).Width = myColWidth
            .Columns(5).Width = myColWidth * 2
            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' index1 starts at the last row and the loop keeps the last match; e.g. keys A,B,C
            ' with key B give 1, an unknown key gives 2, and an empty table gives -1, so nothing
            ' is marked.
            Dim index1 As Integer = .RowCount - 1
            For Each row As DataGridViewRow In .Rows
                If row.Cells(0).Value.ToString() = key Then index1 = row.Index
            Next
            If index1 >= 0 Then
                .Rows(index1).DefaultCellStyle.BackColor = LockColor
                ' Setting SelectionBackColor too keeps the mark the same colour while the row is
                ' selected.
                .Rows(index1).DefaultCellStyle.SelectionBackColor = LockColor
                ' Making the cell current makes its row DataGridView1.CurrentRow, which
                ' Button1_Click updates.
                .CurrentCell = .Rows(index1).Cells(0)
            End If
        End With
        dt.Dispose()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' The key is read before the update because ShowGrid rebinds the grid; passing it back
        ' re-finds the same application.
        Dim key As String = DataGridView1.CurrentRow.Cells(0).Value.ToString()
        Try
            AdoConn1.objCmd.CommandText = " update cardhome.dbo.EZ電子發票 set 目前步驟=?,摘要=? where 申裝編號=?"
            AdoConn1.objCmd.Parameters.Clear()
            AdoConn1.objCmd.Parameters.AddWithValue("@stage", Stage)
            AdoConn1.objCmd.Parameters.AddWithValue("@summary", Summary)
            AdoConn1.objCmd.Parameters.AddWithValue("@id", key)
            AdoConn1.objCmd.ExecuteNonQuery()
            AdoConn1.objCmd.Parameters.Clear()
            MsgBox_fw("更新成功。", MsgBoxStyle.OkOnly, "")
            ' The refresh sits inside Try, so a failed reload is reported by ShowMsg after the
            ' success message has already shown.
            ShowGrid(key)
        Catch ex As Exception
            ' Cleared here too, since an exception skips the clear above.
            AdoConn1.objCmd.Parameters.Clear()
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub DataGridView1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' Every row is reset to white first so only the clicked row carries LockColor; with no
        ' current row the old mark stays.
        For index As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(index).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Rows(index).DefaultCellStyle.SelectionBackColor = Color.White
        Next
        DataGridView1.CurrentRow.DefaultCellStyle.BackColor = LockColor
        DataGridView1.CurrentRow.DefaultCellStyle.SelectionBackColor = LockColor
    End Sub
End Class
