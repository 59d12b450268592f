' Applies discounts to two sales-line DataTables: mydt2 uses the "A" column layout
' (C01/C02/C03/C07/C18) and mydt3 uses the "B" layout (C03/C04/C06/C11). offtable is the entry
' point. It commits pending row edits, drops blank lines, runs offtoTBop, then applies card
' discounts through offtablecard or kind discounts through offtableKind depending on PuC52, and
' finally hands both tables to comp_start. offtablecard first reverts lines previously tagged with
' pub_持卡, then loads matching TBA037OFF rates and lets upofftable write them into the lines.
' Discount percentages are stored as text, with "100" marking an undiscounted line.
Imports EZTSlogic
Imports System.Windows.Forms

Partial Module Fun_App

    ''' <summary>
    ''' Always returns True, and the Boolean results of the helpers it calls are ignored. It stops
    ''' before any discount work when both tables are empty, or when each holds exactly one row
    ''' whose C01 is blank.
    ''' </summary>
    Public Function offtable(loadtb1 As Boolean, loadtb2 As Boolean, ByRef TxtC04 As TextBox, ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef DataGridView2 As DataGridView, ItemColImage As Integer, ByRef DataGridView1 As DataGridView, comprest As Boolean, ByRef ComboC05 As ComboBox, By倉庫代號 As String, bydec匯率 As Decimal) As Boolean
        Dim compMsg As String

        ' Edits must be committed first so that the row counts and C01 values read below reflect
        ' what was typed into the grids.
        end_edit_mydt(mydt2, mydt3)

        If mydt2.Rows.Count = 0 And mydt3.Rows.Count = 0 Then
            Return True
        Else
            If mydt2.Rows.Count = 1 And mydt3.Rows.Count = 1 Then
                If mydt2.Rows(0)("C01").ToString.Trim = "" And mydt3.Rows(0)("C01").ToString.Trim = "" Then
                    Return True
                End If
            End If
        End If

        '**********************************************************
        '商品優惠

        Dim myNoOff As Boolean

        ' myNoOff stays False, so the offtoTBop calls below pass P先回覆原價 = False and skip the
        ' price-revert loop. With P手動折扣 left at False they also skip the manual-discount note.
        myNoOff = False

        If loadtb1 Then
            ' Blank-C01 rows are removed only when the table holds more than one row.
            clstable(mydt2, "C01")
            If offtoTBop("A", mydt2, By倉庫代號, , , True, myNoOff) Then

            End If
        End If
        If loadtb2 Then
            clstable(mydt3, "C01")
            If offtoTBop("B", mydt3, By倉庫代號, , , True, myNoOff) Then

            End If
        End If

        '會員卡優惠 原價折扣
        '持卡優惠 原價折扣
        ' 優惠分類 主件 原價折扣
        '受贈折扣 加購折扣
        If PuC52 = "A" Then
            ' PuC52 "A" selects card discounts and "B" selects kind discounts, each gated by its
            ' own flag. The matching SHOWMSG flag is cleared once that pass has run.
            If Pub_USE_XYZ013 Then


                If offtablecard(loadtb1, loadtb2, TxtC04, mydt2, mydt3, By倉庫代號) Then

                End If
                XYZ013_SHOWMSG = False
            End If
        ElseIf PuC52 = "B" Then
            If Pub_USE_XYZ012 Then
                If offtableKind(loadtb1, loadtb2, TxtC04, mydt2, mydt3, By倉庫代號) Then

                End If
                XYZ012_SHOWMSG = False
            End If
        End If

        ' compMsg is reset before comp_start, which receives it together with both tables, both
        ' grids and the combo box as the final step.
        compMsg = ""

        If comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, ItemColImage, compMsg, By倉庫代號, comprest, True, False, bydec匯率) Then

        End If

        Return True
    End Function

    ''' <summary>
    ''' Calls EndEdit on every row of both tables to commit pending edits. Empty tables simply skip
    ''' their loop.
    ''' </summary>
    Public Sub end_edit_mydt(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable)
        Dim i As Integer

        For i = 0 To mydt2.Rows.Count - 1
            mydt2.Rows(i).EndEdit()
        Next

        For i = 0 To mydt3.Rows.Count - 1
            mydt3.Rows(i).EndEdit()
        Next
    End Sub

    ''' <summary>
    ''' Removes every row whose Colname value is blank after trimming. A table with one row or none
    ''' is left untouched, even if that row is blank.
    ''' </summary>
    Public Sub clstable(ByRef tbd As DataTable, Colname As String)
        Dim i As Integer

        Dim tb1 As DataTable
        If tbd.Rows.Count <= 1 Then Exit Sub

        ' The copy is read for the test while rows are removed from tbd, and walking from the last
        ' index down keeps index i on the same row in both tables. For example, rows [X, "", Y,
        ' ""] lose index 3 and then index 1, leaving [X, Y].
        tb1 = tbd.Copy()

        For i = tb1.Rows.Count - 1 To 0 Step -1
            If tb1.Rows(i)(Colname).ToString.Trim = "" Then
                tbd.Rows.RemoveAt(i)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns False for an empty table or any exception, and True otherwise. P先回覆原價 restores
    ''' eligible lines to their DefAmt price. P手動折扣 with a non-negative P異動INDEX rewrites the note
    ''' of that one line to describe a hand-entered price or percent. TYPE1 "A" uses
    ''' C02/C03/C07/C18, and any other value uses C03/C04/C06/C11.
    ''' </summary>
    Public Function offtoTBop(TYPE1 As String, ByRef tbd As DataTable, By倉庫代號 As String, _
                              Optional P手動折扣 As Boolean = False, _
                              Optional P異動INDEX As Integer = -1, _
                              Optional P強制重算 As Boolean = False, _
                              Optional P先回覆原價 As Boolean = False, _
                              Optional P回覆原價關鍵 As String = ""
                              ) As Boolean

        Dim msgxx2 As String
        Dim i As Integer

        i = 0
        If tbd.Rows.Count = 0 Then Return False
        Try

            If P強制重算 Then


            End If

            If P先回覆原價 Then

                If TYPE1 = "A" Then


                    ' A line qualifies for reverting only if C15 is blank, C01 is filled and C18
                    ' carries none of the manual, gift or pairing markers, so those discounts
                    ' survive.
                    For i = 0 To tbd.Rows.Count - 1

                        If (tbd.Rows(i)("C15").ToString.Trim = "" And _
                            tbd.Rows(i)("C01").ToString.Trim <> "" And _
                            InStr_fw(tbd.Rows(i)("C18").ToString.Trim, pub_手動折扣) = 0 And _
                            InStr_fw(tbd.Rows(i)("C18").ToString.Trim, pub_贈品) = 0 And _
                            InStr_fw(tbd.Rows(i)("C18").ToString.Trim, pub_配對折扣) = 0) Then

                            ' With an empty key every qualifying line is reverted. Otherwise only
                            ' lines whose C18 contains the key are reverted (e.g. pub_持卡 to undo
                            ' card rates), and the rest jump to chkok0.
                            If P回覆原價關鍵 = "" Then
                            Else
                                If InStr_fw(tbd.Rows(i)("C18").ToString.Trim, P回覆原價關鍵) <> 0 Then

                                Else
                                    GoTo chkok0
                                End If
                            End If


                            If tbd.Rows(i)("C01Name").ToString.Trim <> "" Then


                                ' The price goes back to DefAmt and the amount becomes C02 × C22;
                                ' for example, DefAmt 50 and C22 3 give C03 150. C07 "100" marks
                                ' the line as undiscounted, and the note fields and C23 are
                                ' cleared.
                                tbd.Rows(i)("C02") = tbd.Rows(i)("DefAmt")


                                tbd.Rows(i)("C03") = Convert.ToDouble(tbd.Rows(i)("C02")) * Convert.ToDouble(tbd.Rows(i)("C22"))

                                tbd.Rows(i)("C07") = "100"
                                tbd.Rows(i)("C18") = ""
                                tbd.Rows(i)("C19") = ""
                                tbd.Rows(i)("C23") = 0

                            End If
                        End If
chkok0:
                    Next
                Else

                    ' Same revert for the "B" layout, except that a line also needs C17 and C07
                    ' blank. Here C04 = C03 × C02 and C06 is reset to "100".
                    For i = 0 To tbd.Rows.Count - 1
                        If (tbd.Rows(i)("C17").ToString.Trim = "" And _
                            tbd.Rows(i)("C07").ToString.Trim = "" And _
                            tbd.Rows(i)("C01").ToString.Trim <> "" And _
                            InStr_fw(tbd.Rows(i)("C11").ToString.Trim, pub_手動折扣) = 0 And _
                            InStr_fw(tbd.Rows(i)("C11").ToString.Trim, pub_贈品) = 0 And _
                            InStr_fw(tbd.Rows(i)("C11").ToString.Trim, pub_配對折扣) = 0) Then


                            If P回覆原價關鍵 = "" Then
                            Else
                                If InStr_fw(tbd.Rows(i)("C11").ToString.Trim, P回覆原價關鍵) <> 0 Then

                                Else
                                    GoTo chkok1
                                End If
                            End If


                            If tbd.Rows(i)("C01Name").ToString.Trim <> "" And tbd.Rows(i)("C07").ToString.Trim = "" Then


                                tbd.Rows(i)("C03") = tbd.Rows(i)("DefAmt")


                                tbd.Rows(i)("C04") = Convert.ToDouble(tbd.Rows(i)("C03")) * Convert.ToDouble(tbd.Rows(i)("C02"))

                                tbd.Rows(i)("C06") = "100"
                                tbd.Rows(i)("C11") = ""
                                tbd.Rows(i)("C12") = ""
                                tbd.Rows(i)("C16") = 0

                            End If
                        End If
chkok1:
                    Next
                End If

            End If

            If TYPE1 = "B" Then
                ' Only the line at P異動INDEX is touched. If its percent is "100" and its price
                ' still equals DefAmt, there is nothing to note and C11 is cleared.
                If P手動折扣 And P異動INDEX >= 0 Then
                    If tbd.Rows(P異動INDEX)("C06").ToString.Trim = "100" And tbd.Rows(P異動INDEX)("C03") = tbd.Rows(P異動INDEX)("DefAmt") Then
                        tbd.Rows(P異動INDEX)("C11") = ""
                    Else
                        msgxx2 = ""
                        ' Percent "100" with a changed price is described as a special price, and
                        ' any other percent is described as a discount percentage.
                        If tbd.Rows(P異動INDEX)("C06").ToString.Trim = "100" Then
                            msgxx2 = fw(" 優惠價: ") + FormatRound(tbd.Rows(P異動INDEX)("C03").ToString, False)
                        Else
                            msgxx2 = fw(" 折扣: ") + FormatRound(tbd.Rows(P異動INDEX)("C06").ToString, False) + "%"

                        End If
                        ' The manual note is written only when C10 is blank; otherwise C11 is
                        ' cleared.
                        If tbd.Rows(P異動INDEX)("C10").ToString.Trim = "" Then


                            tbd.Rows(P異動INDEX)("C11") = "[" & pub_手動折扣 & "]" & tbd.Rows(P異動INDEX)("C01Name") & fw(" 原單價: ") & FormatRound(tbd.Rows(P異動INDEX)("DefAmt"), False) & msgxx2
                        Else

                            tbd.Rows(P異動INDEX)("C11") = ""
                        End If
                    End If
                End If
            Else
                ' Mirror of the branch above for the "A" layout, using C07, C02, C15 and C18.
                If P手動折扣 And P異動INDEX >= 0 Then
                    If tbd.Rows(P異動INDEX)("C07").ToString.Trim = "100" And tbd.Rows(P異動INDEX)("C02") = tbd.Rows(P異動INDEX)("DefAmt") Then
                        tbd.Rows(P異動INDEX)("C18") = ""
                    Else
                        msgxx2 = ""
                        If tbd.Rows(P異動INDEX)("C07").ToString.Trim = "100" Then
                            msgxx2 = fw(" 優惠價: ") + FormatRound(tbd.Rows(P異動INDEX)("C02").ToString, False)
                        Else
                            msgxx2 = fw(" 折扣: ") + FormatRound(tbd.Rows(P異動INDEX)("C07").ToString, False) + "%"

                        End If

                        If tbd.Rows(P異動INDEX)("C15").ToString.Trim = "" Then


                            tbd.Rows(P異動INDEX)("C18") = "[" & pub_手動折扣 & "]" & tbd.Rows(P異動INDEX)("C01Name").ToString & fw(" 原單價: ") & FormatRound(tbd.Rows(P異動INDEX)("DefAmt"), False) & msgxx2
                        Else

                            tbd.Rows(P異動INDEX)("C18") = ""
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    '----------------------------------------------------------------------------
    '會員卡優惠
    '----------------------------------------------------------------------------
    Public Function offtablecard(loadtb1 As Boolean, loadtb2 As Boolean, ByRef TxtC04 As TextBox, ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, By倉庫代號 As String) As Boolean
        Dim s1 As String
        Dim s2 As String
        Dim mydt22, mydt31 As DataTable
        Dim ss As String
        Dim i As Integer
        Dim msg2 As String

        If TxtC04.Text.Trim = "" Then Return False

        s1 = ""
        s2 = ""
        mydt22 = New DataTable
        mydt31 = New DataTable

        msg2 = ""


        ' The select concatenates a token $A$, $B$ or $C$ for each of C36, C37 and C01 that Ft_IIF
        ' finds non-blank. It reads the TBA037 row whose A01 is the entered text, with single
        ' quotes doubled.
        s1 = "select " & Ft_IIF("rtrim(a.C36)=''", "''", "'$A$,'") & "+" & Ft_IIF("rtrim(a.C37)=''", "''", "'$B$,'") & " +" & Ft_IIF("rtrim(a.C01)=''", "''", "'$C$,'") & " as card1 from TBA037 a where a.A01 = '" & TxtC04.Text.Replace("'", "''") & "'"
        s2 = Fun_GetData(AdoConn1, s1)
        If s2.Trim = "" Then Return False

        ' Drops the trailing comma and turns each $ into a quote, so "$A$,$C$," becomes "'A','C'"
        ' for the IN lists below.
        s2 = Left(s2, s2.Length - 1).Replace("$", "'")

        If loadtb1 Then
            ' Card rates written earlier (lines whose C18 contains pub_持卡) are undone first, so a
            ' changed or removed card leaves no stale rate behind.
            If offtoTBop("A", mydt2, By倉庫代號, , , False, True, pub_持卡) Then


            End If

            ' ps1 starts as a fixed label, and each rate row then gets "[card kind] 折扣: C01%"
            ' appended, with A03 values A, B and C naming the three card kinds.
            s1 = String.Format("select a.*,{0} as ps1 ", SqlInsert(fw("[服務折扣]"), False))

            s1 = s1 & " from TBA037OFF a where a.A01 ='A' and a.A03 in (" & s2 & ")"
            If Fun_GetData(AdoConn1, s1, mydt22) Then
                mydt22.PrimaryKey = New DataColumn() {mydt22.Columns("A01"), mydt22.Columns("A02"), mydt22.Columns("A03")}
                For i = 0 To mydt22.Rows.Count - 1
                    ss = mydt22.Rows(i)("A03").ToString
                    If ss = "A" Then
                        msg2 = pub_持卡 & fw("會員卡")
                    ElseIf ss = "B" Then
                        msg2 = pub_持卡 & fw("貴賓卡")
                    ElseIf ss = "C" Then
                        msg2 = pub_持卡 & fw("儲值卡")
                    End If
                    mydt22.Rows(i)("ps1") = mydt22.Rows(i)("ps1").ToString & "[" & msg2 & "] 折扣: " & FormatRound(mydt22.Rows(i)("C01").ToString, False) & "%"
                Next
                upofftable("A", mydt22, mydt2)
            End If
        End If


        If loadtb2 Then
            ' Same sequence for the "B" layout, where TBA037OFF rows with A01 'B' are matched
            ' against each line's kindid instead of its item code.
            If offtoTBop("B", mydt3, By倉庫代號, , , False, True, pub_持卡) Then


            End If

            s1 = String.Format("select a.*,{0} as ps1 ", SqlInsert(fw("[商品折扣]"), False))
            s1 = s1 & " from TBA037OFF a where a.A01 ='B' and a.A03 in (" & s2 & ")"

            If Fun_GetData(AdoConn1, s1, mydt31) Then

                mydt31.PrimaryKey = New DataColumn() {mydt31.Columns("A01"), mydt31.Columns("A02"), mydt31.Columns("A03")}
                For i = 0 To mydt31.Rows.Count - 1
                    ss = mydt31.Rows(i)("A03").ToString
                    If ss = "A" Then
                        msg2 = pub_持卡 & fw("會員卡")
                    ElseIf ss = "B" Then
                        msg2 = pub_持卡 & fw("貴賓卡")
                    ElseIf ss = "C" Then
                        msg2 = pub_持卡 & fw("儲值卡")
                    End If
                    mydt31.Rows(i)("ps1") = mydt31.Rows(i)("ps1").ToString & "[" & msg2 & "] 折扣: " & FormatRound(mydt31.Rows(i)("C01").ToString, False) & "%"
                Next
                upofftable("B", mydt31, mydt3)
            End If
        End If


        Return True
    End Function

    ''' <summary>
    ''' Returns True only if at least one line received a rate. For each eligible line it filters
    ''' tboff by A02, sorts the view by C01 ascending and uses its first row. A02 is compared with
    ''' the line's C01 for "A", or with kindid otherwise.
    ''' </summary>
    Public Function upofftable(type1 As String, ByRef tboff As DataTable, ByRef tbd As DataTable) As Boolean
        Dim i As Integer
        Dim chk As Boolean

        If tbd.Rows.Count = 0 Then Return False
        chk = False
        If type1 = "A" Then
            For i = 0 To tbd.Rows.Count - 1

                ' Lines with C15 filled, or tagged as add-on, gift or manual discount in C18, keep
                ' their current price.
                If tbd.Rows(i)("C15").ToString.Trim = "" Then

                    If InStr_fw(tbd.Rows(i)("C18").ToString.Trim, pub_加購品) <> 0 Or _
                         InStr_fw(tbd.Rows(i)("C18").ToString.Trim, pub_贈品) <> 0 Or _
                         InStr_fw(tbd.Rows(i)("C18").ToString.Trim, pub_手動折扣) <> 0 Then

                    Else
                        tboff.DefaultView.RowFilter = ("A02='" & tbd.Rows(i)("C01").ToString.Trim & "'")
                        tboff.DefaultView.Sort = "C01 "
                        If tboff.DefaultView.Count <> 0 Then


                            ' Only a line still at "100" gets a rate, so an existing discount is
                            ' never compounded. For example, C03 200 with a rate of 90 gives C07
                            ' "90" and C03 180.
                            If tbd.Rows(i)("C07").ToString.Trim = "100" Then


                                tbd.Rows(i)("C07") = tboff.DefaultView(0)("C01").ToString
                                tbd.Rows(i)("C03") = (tbd.Rows(i)("C03") * tbd.Rows(i)("C07")) / 100
                                tbd.Rows(i)("C18") = tbd.Rows(i)("C01Name") & " " & tboff.DefaultView(0)("ps1").ToString & " 原單價: " & FormatRound(tbd.Rows(i)("DefAmt"), False)
                                chk = True

                            End If
                        End If
                        ' The filter is cleared so the next line, and any later user of tboff,
                        ' starts from an unfiltered view.
                        tboff.DefaultView.RowFilter = ("")


                    End If
                End If
            Next
        Else

            For i = 0 To tbd.Rows.Count - 1
                ' "B" lines need C07 and C17 blank and no add-on, gift or manual marker in C11.
                ' The rate is stored in C06 and scales C04 the same way.
                If tbd.Rows(i)("C07").ToString.Trim = "" Then

                    If tbd.Rows(i)("C17").ToString.Trim <> "" Or _
                       InStr_fw(tbd.Rows(i)("C11").ToString.Trim, pub_加購品) <> 0 Or _
                       InStr_fw(tbd.Rows(i)("C11").ToString.Trim, pub_贈品) <> 0 Or _
                       InStr_fw(tbd.Rows(i)("C11").ToString.Trim, pub_手動折扣) <> 0 Then

                    Else
                        tboff.DefaultView.RowFilter = ("A02='" & tbd.Rows(i)("kindid").ToString.Trim & "'")
                        tboff.DefaultView.Sort = "C01 "
                        If tboff.DefaultView.Count <> 0 Then


                            If tbd.Rows(i)("C06").ToString.Trim = "100" Then


                                tbd.Rows(i)("C06") = tboff.DefaultView(0)("C01").ToString
                                tbd.Rows(i)("C04") = (tbd.Rows(i)("C04") * tbd.Rows(i)("C06")) / 100
                                tbd.Rows(i)("C11") = tbd.Rows(i)("C01Name") & " " & tboff.DefaultView(0)("ps1").ToString & " 原單價: " & FormatRound(tbd.Rows(i)("DefAmt").ToString, False)
                                chk = True

                            End If
                        End If
                        tboff.DefaultView.RowFilter = ("")


                    End If
                End If
            Next
        End If
        If chk Then
            Return True
        Else
            Return False
        End If
    End Function
End Module
