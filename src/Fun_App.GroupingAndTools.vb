' Holds shared helpers for data grids and forms: it groups and totals a DataTable's rows and binds
' the result to a grid, trims a marker from C01Name values, and builds a form's title from a
' table's date range and row count. It also parses text to integers, picks an employee in a combo
' box from global lock settings, kills processes by name and unzips an archive. Read_DataCount
' relies on CINT_X to read counts, and CINT_X turns bad text into 0. The other routines stand
' alone and share only the module's global settings.
Partial Module Fun_App
    Public Sub subGroupDTCode(ByRef mydt2 As DataTable, ByRef DataGridView1 As DataGridView)
        Dim dr As DataRow
        Dim dtGroup As New DataTable
        ' Copy followed by Clear keeps mydt2's columns but no rows, so every column the loop below
        ' writes already exists.
        dtGroup = mydt2.Copy
        dtGroup.Rows.Clear()
        ' Keys are trimmed, so values that differ only by spaces share a group; a C02 or C04 that
        ' is not numeric, or a C13 that is not integer text after "@" is removed, throws here or
        ' when the query is enumerated.
        Dim groupRows = From ttb In mydt2.Rows.Cast(Of DataRow)() _
        Group By key = ttb("G1D").ToString.Trim, _
            Col1 = ttb("C01").ToString.Trim, _
            Col1Name = ttb("C01Name").ToString.Trim, _
            Col15 = ttb("C15").ToString.Trim, _
            Col15Name = ttb("C15Name").ToString.Trim, _
            Col17 = ttb("C17").ToString.Trim, _
            Col4 = ttb("C04").ToString.Trim, _
            Col4Name = ttb("C04Name").ToString.Trim, _
            Col18 = ttb("C18").ToString.Trim, _
            Col19 = ttb("C19").ToString.Trim, _
            Col20 = ttb("C20").ToString.Trim, _
            Col21 = ttb("C21").ToString.Trim, _
            Col22 = ttb("C22").ToString.Trim, _
            Col23 = ttb("C23").ToString.Trim, _
            A03 = ttb("A03").ToString.Trim, _
            G1Flag = ttb("G1Flag").ToString.Trim, _
            DefAmt = ttb("DefAmt").ToString.Trim _
        Into _
            g = Group, _
            Sumc02 = Sum(Convert.ToDouble(ttb("C02"))), _
            Sumc04 = Sum(Convert.ToDouble(ttb("C04"))), _
            MaxC13 = Max(Convert.ToInt64(ttb("C13").ToString.Replace("@", ""))), _
            inv = Min(CDBL_X(ttb("inv") & "")), _
            ord = Min(CDBL_X(ttb("ord") & "")) _
        Select G1D = key, C01 = Col1, C01Name = Col1Name, C15 = Col15, C02 = Sumc02, _
            C15Name = Col15Name, C17 = Col17, C04 = Col4, C04Name = Col4Name, C18 = Col18, _
            C19 = Col19, C20 = Col20, C21 = Col21, C22 = Col22, C23 = Col23, _
            C03 = MaxC13, C07 = Sumc04, C09 = inv, A03, G1Flag, C10 = ord, DefAmt _
        Order By C03

        ' r is typed Object, so the anonymous-type members are read by late binding, which needs
        ' Option Strict Off.
        For Each r As Object In groupRows
            dr = dtGroup.NewRow()
            dr("G1D") = r.G1D
            dr("C01") = r.C01
            dr("C01Name") = r.C01Name
            dr("C02") = r.C02
            dr("C03") = r.C03
            dr("C07") = r.C07
            dr("C09") = r.C09
            dr("C10") = r.C10
            dr("C15") = r.C15
            dr("C15Name") = r.C15Name
            dr("C17") = r.C17
            dr("C04") = r.C04
            dr("C04Name") = r.C04Name
            dr("C18") = r.C18
            dr("C19") = r.C19
            dr("C20") = r.C20
            dr("C21") = r.C21
            dr("C22") = r.C22
            dr("C23") = r.C23
            dr("A03") = r.A03
            dr("G1Flag") = r.G1Flag
            dr("DefAmt") = r.DefAmt
            dtGroup.Rows.Add(dr)
        Next

        ' The view's sort, C20 ascending then C19 descending, sets the final row order; ToTable
        ' builds a new table in that order.
        dtGroup.DefaultView.Sort = "C20,C19 DESC"
        ' mydt2 is ByRef, so the caller's variable now holds the grouped table that the grid
        ' shows.
        mydt2 = dtGroup.DefaultView.ToTable.Copy
        DataGridView1.DataSource = mydt2
        DataGridView1.Refresh()

    End Sub
    ''' <summary>
    ''' Each C01Name is cut just before the first pub_缺, or pub_缺def when pub_缺 is absent; a 1-based
    ''' position of 5 keeps the first four characters, and 0 means no marker and no change.
    ''' </summary>
    Private Sub cls_c01name(ByRef mydt3 As DataTable)
        Dim i1 As Integer = 0
        Dim i2 As Integer
        Dim a1 As Integer
        For i2 = i1 To mydt3.Rows.Count - 1
            a1 = InStr_fw(CStr(mydt3.Rows(i2)("C01Name")), pub_缺)
            If a1 = 0 Then
                a1 = InStr_fw(CStr(mydt3.Rows(i2)("C01Name")), pub_缺def)
            End If
            If a1 <> 0 Then
                mydt3.Rows(i2)("C01Name") = Microsoft.VisualBasic.Left(CStr(mydt3.Rows(i2)("C01Name")), a1 - 1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' With query1 False, the table's first and last key values and its row count are read into the
    ''' ByRef bdate, edate and count1; with query1 True, the caller's values are used as given. The
    ''' form's title is then rebuilt from them, and True is returned on every path.
    ''' </summary>
    Public Function Read_DataCount(ByVal strTBName As String, ByRef bdate As String, ByRef edate As String, ByRef count1 As Integer, ByRef formx As Form, ByRef tbrow As DataTable, ByVal query1 As Boolean, Optional ByVal bolbase As Boolean = False, Optional ByVal PS1 As String = "") As Boolean
        'query1 是否只查交易起迄日和筆數
        Dim ir As Integer
        Dim strTypeConfirm As String = ""
        Dim strTypeValid As String = ""
        Dim sql As String
        Dim dtx As DataTable
        Dim SS_order As String
        Dim s1 As String

        If query1 = False Then
            sql = ""
            If bolbase = True Then
                Select Case strTBName
                    Case "TBA037"
                        sql = "select min(C27) as bdate,max(C27) as edate,count(A01) as count1 from " & strTBName
                    Case "TBA011"
                        sql = "select min(C23) as bdate,max(C23) as edate,count(A01) as count1 from " & strTBName
                End Select
            Else
                Select Case PS1
                    Case pub_報價單Type
                        sql = "select min(C53) as bdate,max(C53) as edate,count(A01) as count1 from " & strTBName & " where C45='0'"
                    Case pub_訂單Type
                        sql = "select min(C01) as bdate,max(C01) as edate,count(A01) as count1 from " & strTBName & " where C45<>'0'"
                    Case Else
                        sql = "select min(C01) as bdate,max(C01) as edate,count(A01) as count1 from " & strTBName
                End Select
            End If

            dtx = New DataTable
            ' An aggregate query with no GROUP BY yields exactly one row, so only row 0 is read;
            ' if the query fails, the ByRef values keep what the caller passed.
            If Fun_GetData(AdoConn1, sql, dtx) = True Then
                bdate = dtx.Rows(0).Item("bdate").ToString
                edate = dtx.Rows(0).Item("edate").ToString
                count1 = CINT_X(dtx.Rows(0).Item("count1").ToString)
            End If
        End If

        '先處理表單名稱
        ir = InStr_fw(formx.Text, " 【")
        If ir <> 0 Then
            formx.Text = Microsoft.VisualBasic.Left(formx.Text, ir - 1)
        End If

        '先處理有查詢報價單則失效筆數
        Select Case PS1
            Case pub_報價單Type
                strTypeConfirm = fw("報價中")

                SS_order = ""
                ' Rows with C45='5' are counted, and that count joins the title only when it is
                ' not zero.
                SS_order = "select count(A01) as count1 from " & strTBName & " where C45='5'"
                s1 = "0"
                s1 = Fun_GetData(AdoConn1, SS_order)
                If CDBL_X(s1) <> 0 Then
                    strTypeValid = "，" & s1 & fw(" 筆報價失效")
                Else
                    strTypeValid = ""
                End If
        End Select

        ' The summary is shown when any of the dates or the count is set; the block below also
        ' adds the zero-rows note when count1 is 0, so both can appear together.
        If bdate.Trim <> "" Or edate.Trim <> "" Or CINT_X(count1) <> 0 Then
            If bolbase = True Then
                formx.Text = fw(formx.Text & fw(" 【最初異動: ") & bdate & fw(" 最後異動: ") & edate & "】")
            Else
                formx.Text = fw(formx.Text & fw(" 【起始單據: ") & bdate & fw(" 最新單據: ") & edate & fw(" 共 ") & count1.ToString & fw(" 筆") & fw(strTypeConfirm) & strTypeValid & fw("，目前查詢 ") & tbrow.Rows.Count.ToString & fw(" 筆】"))
            End If
        End If
        If CINT_X(count1) = 0 Then
            formx.Text = fw(formx.Text & fw(" 【目前0筆資料】"))
        End If
        Return True

    End Function
    ''' <summary>
    ''' Returns 0 for empty, non-numeric or Nothing input, since Trim on Nothing throws inside the
    ''' Try. It also returns 0 for text that IsNumeric accepts but Convert.ToInt32 rejects, such as
    ''' "1.5" or values beyond Int32.
    ''' </summary>
    Public Function CINT_X(ByVal INSER As String) As Integer
        Try
            If IsNumeric(INSER.Trim) Then
                CINT_X = Convert.ToInt32(INSER.Trim)
            Else
                CINT_X = 0
            End If
        Catch ex As Exception
            CINT_X = 0
        End Try
    End Function
    Public Sub setComboC05Value(ByRef combo As ComboBox, Optional ByVal first_load As Boolean = True)

        ' In this branch Pub鎖定員工碼 is already known to be non-empty and Pub不鎖定員工 False, so the
        ' employee is always selected and the combo is disabled.
        If Not Pub不鎖定員工 And Pub鎖定員工碼.Trim <> "" Then
            '當不能異動時預設一定選定該員工
            '且只能選該員工
            If Pub鎖定員工碼.Trim <> "" Then
                Try
                    combo.SelectedValue = Pub鎖定員工碼.Trim
                Catch ex As Exception
                    combo.SelectedIndex = 0
                End Try
            End If
            combo.Enabled = Pub不鎖定員工
        Else
            If Pub鎖定員工碼.Trim <> "" Then
                Try
                    combo.SelectedValue = Pub鎖定員工碼.Trim
                Catch ex As Exception
                    combo.SelectedIndex = 0
                End Try
            Else
                If first_load Then
                    ' On a first load with PuC123 = "B", the selection is left untouched.
                    If PuC123 = "B" Then Exit Sub 'B003要整筆搬資料
                End If
                If pubPreEmp.Trim <> "" Then
                    Try
                        combo.SelectedValue = pubPreEmp.Trim
                    Catch ex As Exception
                        combo.SelectedIndex = 0
                    End Try
                Else
                    combo.SelectedIndex = 0
                End If
                Try
                    ' This falls back to the first item when the value set above matched nothing.
                    If combo.SelectedValue Is Nothing Then
                        combo.SelectedIndex = 0
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' The name is matched as GetProcessesByName matches it, so it is given without an extension.
    ''' </summary>
    Sub Kill_process(ByVal process_name As String)
        Dim counter As Integer
        Dim myProcess() As Process
        ' A process that has already exited or cannot be killed is passed over, and the rest are
        ' still killed.
        If Process.GetProcessesByName(process_name).Length > 0 Then
            myProcess = Process.GetProcessesByName(process_name)
            For counter = 0 To myProcess.Length - 1
                Try
                    myProcess(counter).Kill()
                Catch ex As Exception

                End Try
            Next

        End If
        myProcess = Nothing

    End Sub
    ''' <summary>
    ''' Extracts the archive at startPath into endPath; only the exact return text "Success" counts
    ''' as success. Any other result, including an exception, which is mapped to "0", ends in the
    ''' Catch, where msgx gets the error description and False is returned.
    ''' </summary>
    Public Function ZipFileX(ByVal startPath As String, ByVal endPath As String, ByRef msgx As String) As Boolean
        Try
            Dim zip1 As New MySharpZip.CZip()
            Dim RetStr As String
            Try
                RetStr = zip1.UnZipFile(startPath, endPath)
            Catch ex As Exception
                RetStr = "0"
            End Try

            If RetStr = "Success" Then
            Else
                Err.Description = "解壓失敗"
                Err.Raise(1)
            End If

        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function

End Module
