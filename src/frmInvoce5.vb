' Lists rows of cardhome.dbo.EZ電子發票 in a grid and lets the user set a fixed step on the current
' row's application. The list is filtered by a keyword over three columns and by the step chosen
' in ComboINV. ShowGrid runs the query through the shared AdoConn1 command and adapter, sizes the
' columns, highlights one row with LockColor and passes that row's 統一編號 to ShowData; a cell click
' repeats the highlight and the ShowData call for the clicked row. Button1 places a CSV, picked
' with btnC1 and held in lblFile, into the folder E_PATH returns for the row, then runs an update
' and reloads the grid at the same index.
Imports EZTSlogic.Fun_frmAuto
Imports EZTSlogic.Fun_App
Imports EZTSlogic.Fun_Days

Public Class frmInvoce5

    Private Sub frmCardMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmCardMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When titletype is true, the form's name in brackets is put before the caption; otherwise
        ' the caption is unchanged.
        Me.Text = IIf(titletype, "[" & MyBase.Name & "]", "") & Me.Text
        Using dt1 As New DataTable
            Me.Icon = AppFromIcon()
            SetFontSize(Me)
            Try
                If PubLoginID.Trim <> "" Then
                End If
                ' ComboINV is filled before the first ShowGrid because its SelectedValue decides
                ' the step filter.
                set_invoice_com(ComboINV)
                Call ShowGrid()
                ms_ttf(Me, "微軟正黑體")
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            End Try
        End Using

    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ShowGrid(Optional ByVal index1 As Integer = -1)
        Dim sqlstr As String = ""
        Dim sqlCheck As String = ""
        Using dt1 As New DataTable
            sqlstr = ""
            sqlCheck = ""
            ' Appending "" turns a Nothing SelectedValue into an empty string, so with no
            ' selection no step condition is added and every step is listed.
            If ComboINV.SelectedValue & "" = "" Then
            Else
                sqlCheck = sqlCheck & " and 目前步驟='" & (ComboINV.SelectedValue & "").Replace("'", "''") & "'"
            End If
            ' Single quotes are doubled so the keyword stays inside the SQL literal; an empty
            ' keyword gives like '%%', which matches every non-null value in the three columns.
            Dim keyword As String = TextBox1.Text.Trim.Replace("'", "''")
            sqlstr = " select 申裝編號,發票抬頭,統一編號,企業帳號,目前步驟,摘要 from cardhome.dbo.EZ電子發票  where (企業帳號 like '%" & keyword & "%' or 統一編號 like '%" & keyword & "%' or 發票抬頭 like '%" & keyword & "%')"
            sqlstr = sqlstr & sqlCheck
            AdoConn1.objCmd.CommandText = sqlstr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt1)
            DataGridView1.DataSource = dt1
            With DataGridView1
                ' Header captions and fw_gridhand are applied only while the grid's Tag is empty.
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
                ' Widths come from a fifth of the grid width less 50, with column 1 at 1.5 times
                ' and column 5 at 2.5 times that width. For example, a 550-pixel grid gives w_c =
                ' 100 and widths of 100, 150, 100, 100, 100 and 250, totalling 800, which is more
                ' than the grid itself.
                Dim w_c As Integer = CInt((DataGridView1.Width - 50) / 5)
                .Columns(0).Width = w_c
                .Columns(1).Width = CInt(w_c * 1.5)
                .Columns(2).Width = w_c
                .Columns(3).Width = w_c
                .Columns(4).Width = w_c
                .Columns(5).Width = CInt(w_c * 2.5)
                ' Header-click sorting is turned off on every column, so rows stay in query order
                ' and a row index passed back to ShowGrid points to the same position in the
                ' result.
                For i As Integer = 0 To .ColumnCount - 1
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    Select Case i
                        Case 1
                    End Select
                Next
            End With
            dt1.Dispose()
            ' -1 means "no row given", so the last row is selected, as it is when the row at the
            ' index has left the result.
            If index1 = -1 Or index1 >= DataGridView1.RowCount Then
                index1 = DataGridView1.RowCount - 1
            End If

            ' With an empty result, index1 has become -1, so this check keeps the row lookups from
            ' running. Cells(2) is 統一編號, the key ShowData expects.
            If DataGridView1.Rows.Count > 0 Then
                Call ShowData(DataGridView1.Rows(index1).Cells(2).Value.ToString)
                DataGridView1.Rows(index1).DefaultCellStyle.BackColor = LockColor
                DataGridView1.Rows(index1).DefaultCellStyle.SelectionBackColor = LockColor
                DataGridView1.CurrentCell = DataGridView1.Rows(index1).Cells(0)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Selects every column of the rows whose 統一編號 equals the argument, into a local table; it
    ''' overwrites the CommandText of the shared AdoConn1 command.
    ''' </summary>
    Private Sub ShowData(ByVal by統一編號 As String)
        Dim sqlstr As String = ""
        Using dt1 As New DataTable
            sqlstr = ""
            sqlstr = "select a.* from cardhome.dbo.EZ電子發票 a where a.統一編號='" & by統一編號.Replace("'", "''") & "'"
            AdoConn1.objCmd.CommandText = sqlstr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt1)
            dt1.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Opens the FAQ page under pubhttpMain with fixed query values through GetWeb.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        GetWeb(pubhttpMain & "EZfaq.aspx?Vid=E&cid=E3", False)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sqlstr As String
        Dim pa1 As String
        ' With no rows in the grid, the click does nothing.
        If DataGridView1.Rows.Count <= 0 Then
        Else
            pa1 = ""
            ' E_PATH gives a folder for the row's 統一編號, and the target file is that folder, the
            ' 統一編號 and ".csv". A file already at that path is kept. Otherwise the file named in
            ' lblFile is copied there if it exists, overwriting any existing file. The update runs
            ' either way.
            pa1 = E_PATH(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString)
            If My.Computer.FileSystem.FileExists(pa1 & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString & ".csv") = True Then
            Else
                If My.Computer.FileSystem.FileExists(lblFile.Text.Trim) = True Then
                    My.Computer.FileSystem.CopyFile(lblFile.Text.Trim, pa1 & "\" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString & ".csv", True)
                End If
            End If

            ' The update is keyed on 申裝編號 from column 0 and sets 目前步驟 and 摘要 to fixed values. If
            ' ComboINV filters on another step, the updated row drops out of the reloaded result.
            sqlstr = " update cardhome.dbo.EZ電子發票 set 目前步驟='5.2',摘要='測試字軌取號' where 申裝編號 ='" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Replace("'", "''") & "'"
            Try
                AdoConn1.objCmd.CommandText = sqlstr
                AdoConn1.objCmd.ExecuteNonQuery()
                MsgBox_fw("更新成功。", MsgBoxStyle.OkOnly, "")
                ' The grid is reloaded and the same row index is selected again.
                Call ShowGrid(DataGridView1.CurrentRow.Index)
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            End Try

        End If


    End Sub

    ''' <summary>
    ''' LinkOterPay and LinkLabel4 open the same page with the same GetWeb flag.
    ''' </summary>
    Private Sub LinkOterPay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOterPay.LinkClicked
        GetWeb("Https://wwwtest.einvoice.nat.gov.tw/index", True)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://www.einvoice.nat.gov.tw/index", False)
    End Sub

    ''' <summary>
    ''' Every row is reset to white first, so after the click only the current row carries
    ''' LockColor. The null check comes after the reset, so a click with no current row leaves no
    ''' row highlighted.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Rows(i).DefaultCellStyle.SelectionBackColor = Color.White
        Next
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.BackColor = LockColor
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = LockColor

        Call ShowData(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        GetWeb("Https://wwwtest.einvoice.nat.gov.tw/index", True)
    End Sub

    Private Sub LinkLabel5_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs)
        GetWeb("Https://www.einvoice.nat.gov.tw/index", False)
    End Sub

    Private Sub LinkLabel7_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        GetWeb("Https://wwwtest.einvoice.nat.gov.tw/index", False)
    End Sub
    Private Sub LinkLabel8_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        GetWeb("Https://www.einvoice.nat.gov.tw/index", False)
    End Sub

    Private Sub btnC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnC1.Click
        ' The dialog shows only .csv files and starts in the application folder. Cancelling leaves
        ' lblFile as it was, so Button1 keeps using the earlier pick.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        OpenFileDialog1.Filter = "csv Files(*.csv)|*.csv"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            lblFile.Text = OpenFileDialog1.FileName
            lblFile.Refresh()

        Else
            Exit Sub
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' No index is given, so after the refresh the last row is selected and passed to ShowData.
        Call ShowGrid()
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the certificate check page through GetWeb.
        GetWeb("https://moeaca.nat.gov.tw/PEXE_MOEACA/ChkCertByOID.CEXE", False)
    End Sub
End Class
