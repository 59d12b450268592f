' A Windows Forms screen that lists records from cardhome.dbo.EZ電子發票, shows the 發票樣章 text of one
' record, and moves a record to a later step. Load fills the step combo and calls ShowGrid.
' ShowGrid queries by search text and step, binds and sizes the grid, picks a row and passes its
' 申裝編號 to ShowData, which loads txtTit. Button3 writes txtTit back and sets step 5.5. Button1
' copies the image picked through btnC1 into the folder that E_PATH gives and sets step 5.6. Both
' run their SQL on the shared AdoConn1 command and then reload the grid at the current row index.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports DrareLix.Fun_Days
Imports DrareLix.Fun_frmAuto
Imports BRASANOR.MBastIn
Imports System.Runtime.InteropServices.Marshal
Imports System.Collections.Generic
Imports System.Windows.Forms

Public Class frmInvoce7
    Private Sub frmCardMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub frmCardMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When titletype is true, the form's Name in brackets is put before the caption, giving
        ' "[frmInvoce7]" followed by the old Text.
        Me.Text = IIf(titletype, "[" & Name & "]", "") & Text
        Dim mTable As New DataTable()
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Try
            If PubLoginID.Trim <> "" Then
            End If
            ' The combo is filled before ShowGrid runs, because ShowGrid reads
            ' ComboINV.SelectedValue to build its step filter.
            set_invoice_com(ComboINV)
            Call ShowGrid()
            Call ms_ttf(Me, "微軟正黑體")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            mTable.Dispose()
        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' index1 is the grid position to select after the reload. The default of -1 and any position
    ''' past the end both select the last row.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal index1 As Integer = -1)
        Dim tbl As New DataTable
        Dim Str As String = ""
        Dim Whstr As String = ""
        Dim GRID_W As Integer = 0

        ' A missing SelectedValue concatenated with "" gives "", which means no step filter is
        ' added.
        If ComboINV.SelectedValue & "" = "" Then
        Else
            Whstr += " and 目前步驟='" & CStr(ComboINV.SelectedValue).Replace("'", "''") & "'"
        End If

        ' The search text is matched as a substring in any of the three columns, and its quotes
        ' are doubled. An empty box gives LIKE '%%', which keeps every row where at least one of
        ' the three columns is not null.
        Str = " select 申裝編號,發票抬頭,統一編號,企業帳號,目前步驟,摘要 from cardhome.dbo.EZ電子發票 " & _
          " where (企業帳號 like '%" & TextBox1.Text.Trim.Replace("'", "''") & "%' or 統一編號 like '%" & TextBox1.Text.Trim.Replace("'", "''") & "%' or 發票抬頭 like '%" & TextBox1.Text.Trim.Replace("'", "''") & "%'" & _
            ")"
        ' Whstr comes after the closing parenthesis, so the step condition applies to the whole OR
        ' group.
        Str = Str + Whstr
        AdoConn1.objCmd.CommandText = Str
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tbl)
        DataGridView1.DataSource = tbl

        With DataGridView1
            If .Tag = "" Then
                .Columns(0).HeaderText = fw("申裝編號") '文字標籤
                .Columns(1).HeaderText = fw("發票抬頭") '文字標籤
                .Columns(2).HeaderText = fw("統一編號") '文字標籤
                .Columns(3).HeaderText = fw("企業帳號") '文字標籤
                .Columns(4).HeaderText = fw("目前步驟") '文字標籤
                .Columns(5).HeaderText = fw("摘要") '文字標籤
                fw_gridhand(DataGridView1)
            End If
            .RowHeadersWidth = 25
            ' For example, a grid 1050 wide gives (1050-50)/5 = 200, so the columns are 200, 300,
            ' 200, 200, 200 and 500. That totals 8 × 200 = 1600, which is wider than the grid
            ' itself.
            GRID_W = CInt((DataGridView1.Width - 50) / 5)
            .Columns(0).Width = GRID_W
            .Columns(1).Width = GRID_W * 1.5
            .Columns(2).Width = GRID_W
            .Columns(3).Width = GRID_W
            .Columns(4).Width = GRID_W
            .Columns(5).Width = GRID_W * 2.5
            ' GRID_W is reused as the loop counter here. Sorting is turned off on each column, so
            ' row positions stay in query order, and the index that Button1 and Button3 pass back
            ' depends on that order.
            For GRID_W = 0 To .ColumnCount - 1
                .Columns(GRID_W).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case GRID_W
                    Case 1
                End Select
            Next
        End With
        tbl.Dispose()
        If DataGridView1.Rows.Count > 0 Then
            ' An index of -1 means "none given", so the last row is picked, as it is when the row
            ' at the index has left the result.
            If index1 = -1 Or index1 >= DataGridView1.RowCount Then
                index1 = DataGridView1.RowCount - 1
            End If
            ' Cell 0 holds 申裝編號. Setting CurrentCell also moves CurrentRow, which the buttons and
            ' the cell-click handler read.
            Call ShowData(DataGridView1.Rows(index1).Cells(0).Value.ToString)
            DataGridView1.Rows(index1).DefaultCellStyle.BackColor = LockColor
            DataGridView1.Rows(index1).DefaultCellStyle.SelectionBackColor = LockColor
            DataGridView1.CurrentCell = DataGridView1.Rows(index1).Cells(0)

        End If
    End Sub
    ''' <summary>
    ''' Reads the whole record for one 申裝編號. If no row matches, tbl.Rows(0) raises an exception.
    ''' </summary>
    Private Sub ShowData(ByVal by申裝編號 As String)
        Dim tbl As New DataTable
        Dim str As String = ""
        str = ""
        str = "select a.* from cardhome.dbo.EZ電子發票 a " & _
            " where a.申裝編號='" & by申裝編號.Replace("'", "''") & "'"
        AdoConn1.objCmd.CommandText = str
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tbl)
        ' Keyed by 申裝編號, so the scanned content is that of the chosen application.
        txtTit.Text = tbl.Rows(0).Item("發票樣章").ToString.Trim
        tbl.Dispose()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb(pubhttpMain & "EZfaq.aspx?Vid=E&cid=E3", False)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim str As String = ""
        ' Each action on a record needs a current row. Its cell 0 is 申裝編號 and its cell 2 is 統一編號.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' Without a chosen image the old one is kept and the step stays as it is.
        If Not My.Computer.FileSystem.FileExists(lblFile.Text.Trim) Then
            MsgBox_fw("請先選取檔案!!", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Dim picpath As String = ""
        ' The target folder comes from E_PATH applied to the row's 統一編號. The file is named 統一編號 +
        ' "decode" + extension.
        picpath = E_PATH(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString)

        ' Both the .jpg and the .png copies are removed, so only the newly copied file is left,
        ' whichever extension it has.
        If My.Computer.FileSystem.FileExists(picpath & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString + "decode.jpg") Then
            My.Computer.FileSystem.DeleteFile(picpath & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString + "decode.jpg")
        End If

        If My.Computer.FileSystem.FileExists(picpath & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString + "decode.png") Then
            My.Computer.FileSystem.DeleteFile(picpath & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString + "decode.png")
        End If

        ' The copy only happens if neither old file is still present after the deletes.
        If My.Computer.FileSystem.FileExists(picpath & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString + "decode.jpg") Or _
           My.Computer.FileSystem.FileExists(picpath & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString + "decode.png") Then
        Else
            If My.Computer.FileSystem.FileExists(lblFile.Text.Trim) = True Then
                ' Strings.Right(...,4) takes the extension from the chosen path, so "C:\scan.png"
                ' is saved as <統一編號>decode.png. An existing file of that name is overwritten.
                My.Computer.FileSystem.CopyFile(lblFile.Text.Trim, _
                picpath & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString + "decode" + Strings.Right(lblFile.Text.Trim, 4), True)
            End If
        End If

        ' The record is matched by 申裝編號 from cell 0, not by the 統一編號 used for the file name.
        str = " update cardhome.dbo.EZ電子發票 set 目前步驟='5.6',摘要='解密發票樣章' " & _
                    " where 申裝編號 ='" & _
                    DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Replace("'", "''") & "'"
        Try
            AdoConn1.objCmd.CommandText = str
            AdoConn1.objCmd.ExecuteNonQuery()
            MsgBox_fw("更新成功。", MsgBoxStyle.OkOnly, "")
            ' The reload reselects by position. If a step filter of 5.5 is active, the updated row
            ' leaves the result, so the index lands on another record or falls back to the last
            ' row.
            Call ShowGrid(DataGridView1.CurrentRow.Index)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub

    Private Sub LinkOterPay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOterPay.LinkClicked
        GetWeb("http://einvtest.example/Test/Sample", False)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://www.einvoice.nat.gov.tw/index", False)
    End Sub

    ''' <summary>
    ''' Every row's highlight is cleared before the current row is painted, so at most one row shows
    ''' LockColor.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Rows(i).DefaultCellStyle.SelectionBackColor = Color.White
        Next
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub

        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.BackColor = LockColor
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = LockColor
        ShowData(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked

        GetWeb("Https://wwwtest.einvoice.nat.gov.tw/index", True)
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
    Private Sub btnC1_Click(sender As Object, e As EventArgs) Handles btnC1.Click
        ' The dialog only offers .jpg and .png files, which the four-character extension in
        ' Button1 relies on. Cancelling leaves lblFile as it was.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        OpenFileDialog1.Filter = "Image Files(*.jpg *.png)|*.jpg;*.png"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            lblFile.Text = OpenFileDialog1.FileName()
            lblFile.Refresh()

        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Saves the edited txtTit text, with its quotes doubled, into 發票樣章 and sets the step to 5.5 in
    ''' a single update.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim str As String = " update cardhome.dbo.EZ電子發票 set 發票樣章 ='" & txtTit.Text.Trim.Replace("'", "''") & "', 目前步驟='5.5',摘要='列印發票樣章' " & _
                       " where 申裝編號 ='" & _
                       DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Replace("'", "''") & "'"
        Try
            AdoConn1.objCmd.CommandText = str
            AdoConn1.objCmd.ExecuteNonQuery()
            MsgBox_fw("更新成功。", MsgBoxStyle.OkOnly, "")
            Call ShowGrid(DataGridView1.CurrentRow.Index)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Called with no index, so the refreshed list selects and shows its last row.
        Call ShowGrid()
    End Sub

End Class
