' Lets the user load a downloaded CSV of electronic-invoice number ranges and register each range
' with the invoice service for the chosen warehouse, and lists the company's e-invoice application
' records in a grid. gHelp stores the caller's database connection and account values in shared
' module state and then shows the form modally. The Load handler and ShowGrid read that shared
' state. btnC1 picks the file into lblFile. cmdGetNumeric reads the warehouse's service
' credentials, opens the file hidden in the spreadsheet application, checks and submits it row by
' row, and always closes the application afterwards.
Imports EZTSlogic.MBastIn
Imports Microsoft.Office.Interop
Imports EZTSlogic.Fun_Excel
Imports EZTSlogic
Public Class frmInvoceC
    Dim ofd As OpenFileDialog
    ''' <summary>
    ''' Mode passed through gHelp; "2" hides GroupBox1 when the form loads, and any other value
    ''' leaves it visible.
    ''' </summary>
    Dim myNext As String = "1"
    ''' <summary>
    ''' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
    ''' explicitly.
    ''' </summary>
    Private Sub frmCardMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Call Me.Dispose()
    End Sub
    ''' <summary>
    ''' The arguments are copied into shared fields before ShowDialog because the Load handler and
    ''' ShowGrid read AdoConn1 and PubMSCompUser rather than parameters. Returns True once the
    ''' dialog closes, or False if showing it throws.
    ''' </summary>
    Public Function gHelp(ByRef DB As EZTSlogic.ClassDB, ByRef PubDBType1 As String, ByRef refmessage As String, ByRef PubMSCompUser1 As String, Optional ByVal valNext As String = "1") As Boolean
        AdoConn1 = DB
        PubDBType = PubDBType1
        PubMSCompUser = PubMSCompUser1
        myNext = valNext
        Try
            ShowDialog()
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function
    Private Sub frmCardMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When titletype is set, the caption is prefixed with the form's internal name in
        ' brackets.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Dim tmp11 As New DataTable
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Try
            If myNext = "2" Then
                GroupBox1.Visible = False
            End If
            ' This runs before the PuC109 test below, and the warehouse list is filled after it.
            Call fun_Binv.fun_LoadOption(AdoConn1)
            ' In mode "B" the warehouse picker is hidden, but it is still filled. cmdGetNumeric
            ' then uses its first item, and its messages leave out the warehouse name.
            If PuC109 = "B" Then
                LabWH.Visible = False
                ComboWH.Visible = False
            End If
            Call ComboLists(ComboWH, fun_ComboTSQL.fun_ComboWarehouseTSQL(), "", Nothing, Nothing) '讀取據點(warehouse)
            ComboWH.BackColor = UnLockColor
            If ComboWH.Items.Count > 0 Then
                ComboWH.SelectedIndex = 0
            End If
            If PubLoginID.Trim() <> "" Then
            End If
            ' Passing 0 makes ShowGrid select and highlight the last row.
            ShowGrid(0)
            Call ms_ttf(Me, "微軟正黑體")
        Catch ex As System.Exception
            Call ShowMsg(Me, ex, Err, "", False)
            Exit Sub
        Finally
            tmp11.Dispose()
        End Try
    End Sub
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Call Me.Close()
    End Sub
    ''' <summary>
    ''' Reloads the grid with every record for the current company account. An index1 of 0 means
    ''' "last row", so row 0 itself can never be asked for. On an empty grid the index becomes -1
    ''' and nothing is selected.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal index1 As Integer = 0)
        Dim mytmp1 As New DataTable
        Dim MyStr As String = ""
        Dim i1 As Integer
        ' Single quotes in the account are doubled so the value stays inside the SQL string
        ' literal.
        MyStr = " select 申裝編號,發票抬頭,統一編號,企業帳號,目前步驟,摘要 from cardhome.dbo.EZ電子發票 where 企業帳號='" & Replace(PubMSCompUser, "'", "''") & "'"
        AdoConn1.objCmd.CommandText = MyStr
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mytmp1)
        Me.DataGridView1.DataSource = mytmp1
        With Me.DataGridView1
            ' Header captions and grid handling are set up only while the grid's Tag is empty.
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
            ' The width unit is (grid width − 50) / 5, and the six columns take 1, 1.5, 1, 1, 1
            ' and 2.5 units. For example, a width of 550 gives 100, so the columns are 100, 150,
            ' 100, 100, 100 and 250.
            i1 = (Me.DataGridView1.Width - 50) / 5
            .Columns(0).Width = i1
            .Columns(1).Width = i1 * 1.5
            .Columns(2).Width = i1
            .Columns(3).Width = i1
            .Columns(4).Width = i1
            .Columns(5).Width = i1 * 2.5
            For x1 As Integer = 0 To .ColumnCount - 1
                .Columns(x1).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
        If index1 = 0 Then
            index1 = DataGridView1.RowCount - 1
        End If
        If index1 >= 0 Then
            ' Cells(2) is the 統一編號 column, which is the key ShowData looks up.
            Call ShowData(DataGridView1.Rows(index1).Cells(2).Value.ToString())
            DataGridView1.Rows(index1).DefaultCellStyle.BackColor = LockColor
            DataGridView1.Rows(index1).DefaultCellStyle.SelectionBackColor = LockColor
            DataGridView1.CurrentCell = DataGridView1.Rows(index1).Cells(0)
        End If
        mytmp1.Dispose()
    End Sub
    ''' <summary>
    ''' Runs a select for all columns of the records that match the given tax ID, again doubling
    ''' quotes.
    ''' </summary>
    Private Sub ShowData(ByVal by統一編號 As String)
        Dim mytmp As New DataTable
        Dim tmpstr1 As String = ""
        tmpstr1 = "select a.* from cardhome.dbo.EZ電子發票 a where a.統一編號='" & Replace(by統一編號, "'", "''") & "'"
        AdoConn1.objCmd.CommandText = tmpstr1
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mytmp)
        mytmp.Dispose()
    End Sub
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb(Fun_Days.pubhttpMain & "EZfaq.aspx?Vid=E&cid=E3", False)

    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' The file must be chosen first. If the warehouse parameters cannot be read, or any of URL,
    ''' account or password is blank, the method stops before the spreadsheet is opened.
    ''' </summary>
    Private Sub cmdGetNumeric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetNumeric.Click
        If lblFile.Text.Trim = "" Then
            MsgBox_fw("請先選取檔案!!", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Dim TmpUrl As String = ""
        Dim TmpAccount As String = ""
        Dim TmpPassword As String = ""
        Dim errMsg As String = ""
        Try
            If Not fun_Binv.fun_電子發票參數設定(ComboWH.SelectedValue & "", TmpUrl, TmpAccount, TmpPassword, errMsg) Then
                Err.Description = errMsg
                Err.Raise(1)
            End If
            If TmpUrl.Trim = "" Or TmpAccount.Trim = "" Or TmpPassword.Trim = "" Then
                If PuC109 = "B" Then
                    ' Without warehouses the message only points to the printer settings.
                    ' Otherwise the second branch also names the selected warehouse.
                    errMsg = "請先至【設定】【列印、硬體設備】【硬體設備】【發票機設定】" & vbCrLf2 & _
                   "設置電子發票相關資訊。"
                Else
                    errMsg = "請先至【設定】【列印、硬體設備】【硬體設備】【發票機設定】" & vbCrLf2 & _
                   "設置電子發票相關資訊。" & vbCrLf2 & _
                   "據點:" & ComboWH.Text & ""
                End If

                Err.Description = errMsg
                Err.Raise(1)
            End If
        Catch ex As System.Exception
            Call ShowMsg(Me, ex, Err, "", False)
            Exit Sub
        End Try


        Try
            X1 = Nothing
            Call PubOpenExcelApplication(X1)
            Call PubOpenExcel(X1, lblFile.Text)
            X1.Visible = False
            X1.Worksheets(1).Activate()
            X1.Cells.Select()
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
            ' A started spreadsheet application that could not open the file is closed again.
            If X1 IsNot Nothing Then X1.Quit()
            Exit Sub
        End Try

        ' Row 1 is treated as the header row; data starts at row 2.
        Dim i As Integer = 2
        ' Both buttons are disabled while rows are processed, and the Finally block turns them
        ' back on.
        btnC1.Enabled = False
        cmdGetNumeric.Enabled = False
        cmdGetNumeric.Text = "請稍後..."
        Dim [myclass] As New EZInvoice.Class1
        Dim failMsg As String = ""
        Dim anyAdded As Boolean = False
        Try

            ' A validation failure raised in this loop is outside the inner Try, so it aborts the
            ' whole import. Rows already submitted stay submitted, and the Finally still closes
            ' the workbook.
            For i = 2 To X1.ActiveSheet.UsedRange.Rows.Count
                Dim TmpInvoiceStart As String = "" '發票號碼
                Dim TmpInvoiceEnd As String = "" '發票號碼
                Dim InvoiceTerm As String = ""
                Dim InvoiceType As String = ""
                Dim InvoiceTypeText As String = ""
                Dim InvoiceTerm1 As String = ""

                ' The first blank cell in column 1 ends the import, even if more rows follow.
                If Trim(X1.Cells(i, 1).Value) = "" Then
                    Exit For
                End If
                ' Column 2 is padded to two digits, so "7" becomes "07". Only type 07 is accepted.
                InvoiceType = Trim(X1.Cells(i, 2).Value).PadLeft(2, "0"c)

                If InvoiceType <> "07" Then
                    Err.Description = "目前只支援!!發票類別[(7)一般稅額計算]"
                    Err.Raise(1)
                End If
                ' Column 4 holds the term. Its last six characters are expected to be a
                ' three-digit year, a separator and a two-digit month, such as "109/11".
                InvoiceTerm = Strings.Right(Trim(X1.Cells(i, 4).Value), 6)
                If Not IsDate(InvoiceTerm & "/01") Then
                    Err.Description = "請使用!!剛剛取得下載的CSV檔案"
                    Err.Raise(1)
                End If
                InvoiceTerm1 = Strings.Right(Trim(X1.Cells(i, 4).Value), 6)
                If Not IsDate(InvoiceTerm1 & "/01") Then
                    Err.Description = "請使用!!剛剛取得下載的CSV檔案"
                    Err.Raise(1)
                Else
                    ' Adding 1911 years turns the term into a Western year and month, so "109/11"
                    ' gives "2020/11". That text is compared as a string with the first seven
                    ' characters of Cdays. Terms earlier than that month are rejected as no longer
                    ' changeable.
                    If FormatDay(DateAdd(DateInterval.Year, 1911, CDate(InvoiceTerm1 & "/01")), "yyyy/MM") >= Strings.Left(Cdays, 7) Then

                    Else
                        Err.Description = "發票期別:" & X1.Cells(i, 4).Value & vbCrLf2 & _
                            "已不可變動。"
                        Err.Raise(1)
                    End If
                End If

                ' The separator at index 3 is removed, so "109/11" becomes "10911" for the service
                ' call.
                InvoiceTerm = InvoiceTerm.Substring(0, 3) & InvoiceTerm.Substring(4, 2)
                InvoiceTypeText = Trim(X1.Cells(i, 5).Value).ToUpper
                ' Invoice numbers are padded to eight digits, so "1234" becomes "00001234".
                ' Because of the padding, the emptiness checks below can pass even for a blank
                ' cell, and the numeric check still rejects it.
                TmpInvoiceStart = Trim(X1.Cells(i, 6).Value).PadLeft(8, "0"c) '發票號碼
                TmpInvoiceEnd = Trim(X1.Cells(i, 7).Value).PadLeft(8, "0"c) '發票號碼

                If InvoiceTypeText.Trim = "" Then
                    Err.Description = "請使用!!剛剛取得下載的CSV檔案"
                    Err.Raise(1)
                End If
                If TmpInvoiceStart.Trim = "" Then
                    Err.Description = "請使用!!剛剛取得下載的CSV檔案"
                    Err.Raise(1)
                ElseIf Not IsNumeric(TmpInvoiceStart) Then
                    Err.Description = "請使用!!剛剛取得下載的CSV檔案"
                    Err.Raise(1)
                End If
                If TmpInvoiceEnd.Trim = "" Then
                    Err.Description = "請使用!!剛剛取得下載的CSV檔案"
                    Err.Raise(1)
                ElseIf Not IsNumeric(TmpInvoiceEnd) Then
                    Err.Description = "請使用!!剛剛取得下載的CSV檔案"
                    Err.Raise(1)
                End If

                Try
                    ' A failure from the service is caught by the inner Try. Its message is
                    ' appended to failMsg and the loop moves on to the next row.
                    If Not [myclass].fun_Add_InvoiceNumeric(TmpUrl, TmpAccount, TmpPassword, TmpInvoiceStart, TmpInvoiceEnd, InvoiceTypeText, InvoiceType, InvoiceTerm, errMsg) Then
                        Err.Description = errMsg
                        Err.Raise(1)
                    Else
                        ' One successful row is enough for the completion message, which also
                        ' lists the failures collected in failMsg.
                        anyAdded = True
                    End If

                Catch ex As System.Exception
                    failMsg &= errMsg & vbCrLf
                    Exit Try
                End Try
            Next
            ' A summary appears only when the loop completes. If at least one row succeeded, it
            ' lists any failures; otherwise it reports that nothing was set and shows the
            ' collected errors.
            If anyAdded Then
                MsgBox_fw("電子發票取號設定完成" & If(failMsg = "", "", vbCrLf2 & failMsg), MsgBoxStyle.OkOnly, "EzTooL電子發票")
            Else
                MsgBox_fw("無資料設定成功." & vbCrLf2 & failMsg, MsgBoxStyle.OkOnly, "")
            End If

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
            Exit Sub
        Finally
            ' The Finally runs on success, on a validation abort and on error. It closes the
            ' workbook, quits the application, releases the COM reference and forces a collection
            ' so the spreadsheet process can exit.
            X1.ActiveWorkbook.Close()
            X1.Quit()
            btnC1.Enabled = True
            cmdGetNumeric.Enabled = True
            cmdGetNumeric.Text = "確認"
            If System.Runtime.InteropServices.Marshal.IsComObject(X1) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
            GC.Collect()
        End Try
    End Sub



    ''' <summary>
    ''' Every row is reset to white before the current row is highlighted, so only one row stays
    ''' marked. The record is then loaded by that row's tax ID from column 2.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        For j As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(j).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Rows(j).DefaultCellStyle.SelectionBackColor = Color.White
        Next
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.BackColor = LockColor
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = LockColor
        Call ShowData(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString()) '顯示
    End Sub
    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb("Https://www.einvoice.nat.gov.tw/index", False)
    End Sub

    Private Sub LinkOterPay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOterPay.LinkClicked
        GetWeb("Https://www.einvoice.nat.gov.tw/index", True)
    End Sub


    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        GetWeb("Https://www.einvoice.nat.gov.tw/index", True)
    End Sub



    ''' <summary>
    ''' The last folder used is kept under the "BRASANOR"/"frmInvoceC" key. It is read with False
    ''' before the dialog and written with True after a file is picked, and the startup folder is
    ''' the fallback.
    ''' </summary>
    Private Sub btnC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnC1.Click
        Dim regString As String = ""
        ini_rw("BRASANOR", "frmInvoceC", regString, False)
        Try
            ofd = New OpenFileDialog()
            If regString.Trim = "" Then
                ofd.InitialDirectory = Application.StartupPath & "\"
            Else
                ofd.InitialDirectory = regString.Trim & "\"
            End If
            ofd.Filter = "Files(*.CSV)|*.CSV"
            ofd.Multiselect = False
            If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The file is checked again after the dialog. A missing file raises an error,
                ' which clears lblFile in the Catch.
                If My.Computer.FileSystem.FileExists(ofd.FileName) Then
                    lblFile.Text = ofd.FileName
                    regString = System.IO.Path.GetDirectoryName(ofd.FileName)
                    ini_rw("BRASANOR", "frmInvoceC", regString, True)
                Else
                    Err.Description = "錯誤!!檔案存取不存在!!"
                    Err.Raise(1)
                End If
            Else
                ' Cancelling clears the chosen file, so cmdGetNumeric will then ask for a file.
                lblFile.Text = ""
            End If
            Exit Sub
        Catch ex As System.Exception
            Call ShowMsg(Me, ex, Err, "", False)
            lblFile.Text = ""
            Exit Sub
        Finally
            ofd.Dispose()
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        GetWeb("http://www.einv-help.example/teach/einv04.htm", False)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        GetWeb("http://www.einv-help.example/teach/einv05.htm", False)
    End Sub


End Class
