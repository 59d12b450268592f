''' <summary>
''' Edits an application of frmInvoce0. The caller sets txtSN (統一編號, the key) before ShowDialog;
''' Load reads that application and 確認修改 writes the fields back. The stage is left as it is.
''' </summary>
Public Class frmInvoce0E

    ''' <summary>
    ''' Disposing on close means an instance serves a single ShowDialog; showing it again would
    ''' throw, so each edit needs a new form.
    ''' </summary>
    Private Sub frmCardMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmCardMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = MBastIn.AppFromIcon
        SetFontSize(Me)
        Try
            If PubLoginID.Trim <> "" Then
            End If
            ' When no application has the key in txtSN, Rows(0) in ShowData throws and the Catch
            ' below reports it; the form then stays open unfilled and ms_ttf is skipped.
            Call ShowData()
            ms_ttf(Me, "微軟正黑體")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ShowData()
        Dim dt As New DataTable
        Try
            AdoConn1.objCmd.CommandText = "select a.* from cardhome.dbo.EZ電子發票 a where 統一編號=?"
            AdoConn1.objCmd.Parameters.Clear()
            AdoConn1.objCmd.Parameters.AddWithValue("@sn", txtSN.Text)
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)
        Finally
            ' Clearing in Finally leaves the shared AdoConn1.objCmd without parameters even when
            ' Fill throws, so the next user of the command does not inherit @sn.
            AdoConn1.objCmd.Parameters.Clear()
        End Try
        ' Only the first row is read if several share the 統一編號; a NULL column becomes an empty box
        ' because DBNull.ToString returns an empty string.
        With dt.Rows(0)
            txtTaxNo.Text = .Item("稅籍編號").ToString().Trim
            txtTit.Text = .Item("發票抬頭").ToString().Trim
            txtMan.Text = .Item("收件人").ToString().Trim
            txtAdd1.Text = .Item("郵遞區號").ToString().Trim
            txtAdd2.Text = .Item("收件地址").ToString().Trim
            txtMan1.Text = .Item("收件人A").ToString().Trim
            txtAdd11.Text = .Item("郵遞區號A").ToString().Trim
            txtAdd22.Text = .Item("收件地址A").ToString().Trim
            TextBoxEmail.Text = .Item("email").ToString().Trim
            TextCELL.Text = .Item("行動電話").ToString().Trim
            TextPHONE.Text = .Item("聯絡電話").ToString().Trim
            TxtH1.Text = .Item("管區").ToString().Trim
            TxtH2.Text = .Item("管區分局").ToString().Trim
        End With
        dt.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' The values fill the ? marks in order, so the boxes are listed in the column order.
            AdoConn1.objCmd.CommandText = " update cardhome.dbo.EZ電子發票 set 收件人=?,聯絡電話=?,行動電話=?,email=?,發票抬頭=?,郵遞區號=?,收件地址=?,收件人A=?,郵遞區號A=?,收件地址A=?,管區=?,管區分局=?,稅籍編號=? where 統一編號=?"
            AdoConn1.objCmd.Parameters.Clear()
            ' txtSN comes last because it fills the WHERE mark, the fourteenth ?.
            For Each box As TextBox In {txtMan, TextPHONE, TextCELL, TextBoxEmail, txtTit, txtAdd1, txtAdd2, txtMan1, txtAdd11, txtAdd22, TxtH1, TxtH2, txtTaxNo, txtSN}
                AdoConn1.objCmd.Parameters.AddWithValue("@" & box.Name, box.Text)
            Next
            AdoConn1.objCmd.ExecuteNonQuery()
            MsgBox_fw("更新成功。", MsgBoxStyle.OkOnly, "")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Runs on success and failure alike, so the shared command is always left empty.
            AdoConn1.objCmd.Parameters.Clear()
        End Try
    End Sub
End Class
