' Loads the signed-in company account's application profile into the text boxes and lists that
' account's e-invoice applications in a grid. It also validates and inserts a new application,
' then e-mails a notice on a background worker. ShowData and ShowGrid both reuse AdoConn1's shared
' command and adapter, so each one sets CommandText before it fills a table. Button1 chains
' validation, the insert, a grid refresh and the worker start. The worker reports two progress
' steps to Labelsend and hides the label when it finishes.
Imports BRASANOR.Fun_Days
Imports BRASANOR.Fun_frmAuto
Public Class frmInvoce0

    Private Sub frmCardMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub frmCardMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' When titletype is True, the form Name is put in front in brackets: Name "frmInvoce0" and
        ' Text "X" give "[frmInvoce0]X".
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        Dim TmpDT As New DataTable

        Me.Icon = MBastIn.AppFromIcon
        SetFontSize(Me)


        Try

            If PubLoginID.Trim <> "" Then
            End If

            Call ShowData()
            Call ShowGrid()


            ms_ttf(Me, "微軟正黑體")

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TmpDT.Dispose()
        End Try

    End Sub


    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; O'Neil becomes
    ''' O''Neil. Every value concatenated into SQL here passes through it.
    ''' </summary>
    Private Shared Function SqlStr(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub ShowGrid()
        Dim msgsql As String = ""
        Dim Tmpdt2 As New DataTable

        msgsql = ""

        ' The select order fixes the column indexes used below: 0 to 5 for headers and widths, and
        ' Cells(2) for 統一編號 on double-click.
        msgsql = " select 申裝編號,發票抬頭,統一編號,企業帳號,目前步驟,摘要 from cardhome.dbo.EZ電子發票 where 企業帳號='" & SqlStr(Fun_Days.PubMSCompUser) & "'"
        AdoConn1.objCmd.CommandText = msgsql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(Tmpdt2)


        DataGridView1.DataSource = Tmpdt2


        With Me.DataGridView1
            ' Headers go through fw and fw_gridhand runs only while the grid's Tag is empty.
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

            ' For a grid 650 wide, column_w is (650-50)/5 = 120, which gives widths 120, 180, 120,
            ' 120, 120 and 300.
            Dim column_w = CInt((DataGridView1.Width - 50) / 5)
            .Columns(0).Width = column_w
            .Columns(1).Width = column_w * 1.5
            .Columns(2).Width = column_w
            .Columns(3).Width = column_w
            .Columns(4).Width = column_w
            .Columns(5).Width = column_w * 2.5
            For i = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case i
                    Case 1
                End Select
            Next
            ' The last returned row gets LockColor and becomes current; with no rows this is
            ' skipped and nothing is highlighted.
            If .RowCount > 0 Then
                .Rows(.RowCount - 1).DefaultCellStyle.BackColor = LockColor
                .Rows(.RowCount - 1).DefaultCellStyle.SelectionBackColor = LockColor
                .CurrentCell = DataGridView1.Rows(.RowCount - 1).Cells(0)
            End If
        End With
        Tmpdt2.Dispose()
    End Sub

    Private Sub ShowData()
        Dim msgsql As String = ""
        Dim Tmpdt3 As New DataTable

        msgsql = ""
        ' Only the first matching row is read; every field is trimmed before display.
        msgsql = "select a.* from cardhome.dbo.EZ申裝資料 a where 申裝帳號='" & SqlStr(Fun_Days.PubMSCompUser) & "'"
        AdoConn1.objCmd.CommandText = msgsql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(Tmpdt3)

        ' Expects at least one row for this account. With none, Rows(0) throws, and Load shows the
        ' error and skips ShowGrid and the font setup.
        txtSN.Text = Tmpdt3.Rows(0)("統一編號").ToString().Trim
        txtTit.Text = Tmpdt3.Rows(0)("發票抬頭").ToString().Trim

        txtMan.Text = Tmpdt3.Rows(0)("聯絡人").ToString().Trim
        txtAdd1.Text = Tmpdt3.Rows(0)("郵遞區號").ToString().Trim
        txtAdd2.Text = Tmpdt3.Rows(0)("收件地址").ToString().Trim

        TextBoxEmail.Text = Tmpdt3.Rows(0)("email").ToString().Trim
        TextCELL.Text = Tmpdt3.Rows(0)("行動電話").ToString().Trim
        TextPHONE.Text = Tmpdt3.Rows(0)("聯絡電話").ToString().Trim

        ' The second contact and address boxes start as copies of the first set, and the insert
        ' stores them separately in the 收件人A, 郵遞區號A and 收件地址A columns.
        txtMan1.Text = Tmpdt3.Rows(0)("聯絡人").ToString().Trim
        txtAdd11.Text = Tmpdt3.Rows(0)("郵遞區號").ToString().Trim
        txtAdd22.Text = Tmpdt3.Rows(0)("收件地址").ToString().Trim
        Tmpdt3.Dispose()
    End Sub


    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Fun_App.GetWeb(pubhttpMain & "EZfaq.aspx?Vid=E&cid=E3", False)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim msgerr As String = ""

        ' ck_date leaves msgerr empty only when every required box is filled and the tax ID has no
        ' earlier application.
        ck_date(msgerr)
        If msgerr = "" Then
            Dim msgsql As String = ""
            Dim n_id As String = ""

            ' The new 申裝編號 comes from NumberMYDSP, given the target table, its key column and
            ' Cdays.
            n_id = NumberMYDSP(AdoConn1, "cardhome.dbo.EZ電子發票", "申裝編號", Cdays)
            ' Values match the column list by position. The fee is 0, the step starts at '2', the
            ' summary is fw("初步審理中"), the time is the server's getdate(), and the unused
            ' credential columns get empty strings.
            msgsql = " insert into cardhome.dbo.EZ電子發票 (申裝編號,企業帳號,收件人,聯絡電話,行動電話,email,發票抬頭,統一編號,郵遞區號,收件地址,收件人A,郵遞區號A,申裝時間,費用,目前步驟,摘要,備用1,備用2,非IC代碼,備用3,管區,管區分局,稅籍編號,使用者登入帳號,使用者登入密碼,傳送帳號,傳送密碼,傳送繞送代碼,AESKEY,發票樣章,測試帳號,測試密碼,收件地址A) values ('" & SqlStr(n_id) & "','" & SqlStr(Fun_Days.PubMSCompUser) & "','" & SqlStr(Me.txtMan.Text) & "','" & SqlStr(Me.TextPHONE.Text) & "','" & SqlStr(Me.TextCELL.Text) & "','" & SqlStr(Me.TextBoxEmail.Text) & "','" & SqlStr(Me.txtTit.Text) & "','" & SqlStr(Me.txtSN.Text) & "','" & SqlStr(Me.txtAdd1.Text) & "','" & SqlStr(Me.txtAdd2.Text) & "','" & SqlStr(Me.txtMan1.Text) & "','" & SqlStr(Me.txtAdd11.Text) & "',getdate(),0,'2','" & SqlStr(fw("初步審理中")) & "','','','','','" & SqlStr(Me.TxtH1.Text) & "','" & SqlStr(Me.TxtH2.Text) & "','" & SqlStr(Me.txtTaxNo.Text) & "','','','','','','','','','','" & SqlStr(Me.txtAdd22.Text) & "')"

            ' A failure is shown, and then the grid is not refreshed and no e-mail is sent.
            Try
                AdoConn1.objCmd.CommandText = msgsql
                AdoConn1.objCmd.ExecuteNonQuery()
                ShowGrid()

                Labelsend.Visible = True

                ' If a second submission arrives while the previous mail is still sending, its row
                ' is inserted but no second mail is started.
                If Not Me.BackgroundWorker2.IsBusy Then
                    ' 開始非同步作業
                    Me.BackgroundWorker2.RunWorkerAsync()
                End If


                ' This message appears while the worker may still be sending, so it says nothing
                ' about whether the mail succeeded.
                MsgBox_fw("申請成功。" & strNewLine2 & "【注意】若您是上班日申請，我們會於24小時內，" & strNewLine2 & "傳送【手機簡訊】給您，通知您執行下一步驟。", MsgBoxStyle.OkOnly, "")

            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            End Try
        Else
            MsgBox_fw(msgerr, MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    Private Sub ck_date(ByRef msgerr As String)
        Dim msgsql As String = ""
        Dim tmpdat1 As String = ""


        msgerr = ""
        ' All eleven listed boxes must be non-empty; the three copied recipient boxes are not
        ' checked, and text of only spaces passes.
        If (txtMan.Text = "") Or (TextPHONE.Text = "") Or (TextCELL.Text = "") Or (TextBoxEmail.Text = "") Or (txtTit.Text = "") Or (txtSN.Text = "") Or (txtAdd1.Text = "") Or (txtAdd2.Text = "") Or TxtH1.Text = "" Or TxtH2.Text = "" Or txtTaxNo.Text = "" Then
            msgerr = fw("請填妥上述資料")

        Else


            ' The duplicate check covers every company account, not just this one. The & "" turns
            ' a Nothing result into an empty string.
            msgsql = " select 統一編號 from cardhome.dbo.EZ電子發票 where 統一編號='" & SqlStr(Me.txtSN.Text) & "'"
            tmpdat1 = Fun_GetData(AdoConn1, msgsql) & ""
            If tmpdat1 <> "" Then
                msgerr = fw("統一編號:" & tmpdat1 & " 已申請過電子發票")
            Else

            End If
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim str統一編號 As String = ""
        Dim ff As frmInvoce0E

        ' A click on the column header gives RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub

        str統一編號 = DataGridView1.Rows(e.RowIndex).Cells(2).Value.ToString
        ff = New frmInvoce0E
        ff.Owner = Me
        ff.txtSN.Text = str統一編號
        ' The dialog is modal, and the grid is not reloaded after it closes.
        ff.ShowDialog()
    End Sub
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' Cancellation is checked here and again in sub2 before any mail work starts.
        If Me.BackgroundWorker2.CancellationPending Then
            e.Cancel = True
            Return
        Else
            sub2(e)
        End If
    End Sub

    ''' <summary>
    ''' sendFile reports only the values 1 and 2; any other value leaves the label text unchanged.
    ''' </summary>
    Private Sub BackgroundWorker2_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker2.ProgressChanged

        Me.Labelsend.Visible = True
        Select Case e.ProgressPercentage
            Case 1
                Me.Labelsend.Text = fw("檔案壓縮中...請稍後...請勿關閉視窗")
            Case 2
                Me.Labelsend.Text = fw("檔案上傳中...請稍後...請勿關閉視窗")
        End Select
        Me.Labelsend.Refresh()
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        ' The label is hidden whether the send succeeded, failed or was cancelled.
        Me.Labelsend.Visible = False

    End Sub
    Private Sub sub2(ByVal e As System.ComponentModel.DoWorkEventArgs)
        If Me.BackgroundWorker2.CancellationPending Then
            e.Cancel = True
            Return
        Else

            sendFile()
        End If

    End Sub
    Private Sub sendFile()

        Dim title As String = ""
        Dim attachFile As String = ""
        Dim attach As String = ""
        Dim bccmsg As String = ""
        Dim ccmsg As String = ""
        Dim sendmsg As String = ""
        Dim fromadd As String = ""

        ' The subject and body read the form's text boxes when the worker runs, not when the
        ' button was clicked.
        title = fw("Ez電子發票用戶申請 " & txtTit.Text)
        bccmsg = ""
        ccmsg = ""
        attachFile = ""
        attach = ""
        sendmsg = ""
        fromadd = ""

        BackgroundWorker2.ReportProgress(1)
        ' The body uses HTML <br> breaks, and the address is written as 【zip code】 followed by the
        ' street address.
        sendmsg = fw("收到來自EzTooL用戶申請電子發票。<br><br><br>企業帳號：" & PubMSCompUser & "<br>發票抬頭：" & txtTit.Text & "<br>聯絡人：" & txtMan1.Text & "<br>email：" & TextBoxEmail.Text & "<Br>電話：" & TextCELL.Text & "<br>地址：【" & txtAdd1.Text & "】" & txtAdd2.Text & "<br>")
        BackgroundWorker2.ReportProgress(2)
        ' No attachment, cc, bcc or from address is passed; a False result shows the failure
        ' prompt from inside the worker.
        If SendEMailX(title, sendmsg, attachFile, attach, bccmsg, ccmsg, "", fromadd) = False Then
            MsgBox_fw("上傳失敗，請檢查您的網路或來信至EzTooL", MsgBoxStyle.OkOnly, "")
        Else


        End If

    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        With Me.DataGridView1
            Dim i As Integer = 0
            ' Every row is reset to white first, so only the clicked row keeps LockColor, the same
            ' highlight ShowGrid gives the last row.
            For i = 0 To .Rows.Count - 1
                .Rows(i).DefaultCellStyle.BackColor = Color.White
                .Rows(i).DefaultCellStyle.SelectionBackColor = Color.White
            Next
            ' CurrentRow is Nothing when the grid has no rows.
            If .CurrentRow Is Nothing Then Exit Sub
            .Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.BackColor = LockColor
            .Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = LockColor
        End With
    End Sub
End Class
