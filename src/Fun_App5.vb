Imports System.Text
''' <summary>
''' Checks product codes against group-item settings, and turns order rows that sell a group item
''' into SQL insert statements for temporary tables. fun_chackItemNotGRItem runs one lookup over a
''' list of codes built by the caller. It reports a match as message text instead of throwing.
''' OrderIn_DtillUpdate_mydt4_ALL_TEST walks the rows of mydt4 and writes one GR statement for each
''' valid row. It then reads the item's component rows from TBA011GRSA and TBA011GRIT and writes one
''' statement per component, scaling quantities and sharing out the row amount. Only the lookups run
''' against the database, through the shared AdoConn1 command and adapter; each insert is appended
''' to the caller's StringBuilder and the ByRef counters carry row numbering between calls.
''' </summary>
Module Fun_App5

    ''' <summary>
    ''' Returns an empty string when ByValue is blank or no matching row is found, and a message
    ''' text otherwise, so callers test the result for "" instead of catching exceptions. ByValue is
    ''' placed inside the IN ( ) list as it stands, so it must already be a comma-separated list of
    ''' SQL literals, for example '001','002'.
    ''' </summary>
    Public Function fun_chackItemNotGRItem(ByRef DB As DALNOZASlogic.ClassDB, ByVal ByValue As String) As String
        Dim strSQL As String
        Dim aryValue As String
        Try
            '檢查是否包商品組
            If ByValue.Trim <> "" Then
                ' TOP 1 means only the first matching code and its C01 are reported, even when
                ' several codes in the list have a non-empty C51.
                strSQL = " Select TOP 1 A01+' '+C01 from TBA011 where C51<>'' "
                strSQL += " and A01 in (" + ByValue + ")"
                ' Trim makes a result made only of spaces count as no match.
                aryValue = Fun_GetData(DB, strSQL).Trim
                If aryValue <> "" Then
                    ' The message and the matching code are put into Err.Description before
                    ' raising; Err.Raise jumps straight to the Catch below, which returns
                    ' Err.Description as the function result.
                    Err.Description = "商品不可有組合商品,無法處理更新。" & vbCrLf & vbCrLf & aryValue
                    Err.Raise(1)
                End If
            End If
        Catch ex As Exception
            ' Any other failure in building or running the lookup also ends here, so the caller
            ' gets a description text instead of an exception.
            Return Err.Description
        End Try
        Return ""
    End Function
    '*********************************************************
    '未完全轉入動態新增10,11 單頭商品組的單頭單身資料
    '*********************************************************
    Public Sub OrderIn_DtillUpdate_mydt4_ALL_TEST(ByVal cTxA01 As String _
                        , ByVal cTxA02 As String _
                        , ByVal cTableGR As String _
                        , ByVal cTable10 As String _
                        , ByVal cTable11 As String _
                        , ByRef leUpData As Boolean _
                        , ByRef intSRow As Integer _
                        , ByRef intIRow As Integer _
                        , ByRef mydt4 As DataTable _
                        , ByRef sb As StringBuilder)


        ' For each qualifying row of mydt4 the method appends statements to sb, and no insert is
        ' run here. intSRow and intIRow are ByRef and grow by one per TBB010 and TBB011 statement,
        ' so numbering continues from the values the caller passes in and the caller sees the next
        ' free numbers afterwards. leUpData is only ever set to True, never reset, so it tells the
        ' caller that at least one row was written.
        Dim strSQL As String
        Dim intTick2 As Double
        Dim aryCode As String
        Dim aryAmt As String
        ' aryAmtAll holds the part of the row amount not yet placed on component rows; the else
        ' branch lowers it as amounts are assigned, so the last row receives the remainder.
        Dim aryAmtAll As Double
        Dim aryDillQtyAmt As Double
        Dim aryDillAmtDif As Double
        ' intGRRow numbers GR rows within this call only and starts at 1 on each call, unlike the
        ' ByRef counters.
        Dim intGRRow As Integer = 1
        ' DataSets1 receives TBA011GRSA rows, DataSets3 TBA011GRIT rows and DataSets2 the single
        ' TBA011 lookup. They are reused for every source row, so each is emptied after use;
        ' otherwise Fill would add the next item's rows to the old ones.
        Dim DataSets1 As New DataTable
        Dim DataSets2 As New DataTable
        Dim DataSets3 As New DataTable
        ' Names without Temp go to LangTBHand for the column list and names with Temp go to
        ' Ft_TableTemp for the target table; the values in each insert must follow the order of
        ' that column list.
        Dim cTBB011GR As String = "TBB011" & cTableGR
        Dim cTBB011ctxt As String = "TBB011" & cTable11
        Dim cTBB010ctxt As String = "TBB010" & cTable10
        Dim cTBB011GRtxt As String = "TBB011" & cTableGR & "Temp"
        Dim cTBB011ctxttxt As String = "TBB011" & cTable11 & "Temp"
        Dim cTBB010ctxttxt As String = "TBB010" & cTable10 & "Temp"

        intGRRow = 1
        Dim keyA01 As String
        Dim keyA02 As String
        Dim i1, i2, i3, i4, i5, i6, i7 As Integer
        Dim tmpDateGR As DataTable
        ' tmpDateGR refers to the same DataTable object as mydt4, not a copy.
        tmpDateGR = mydt4
        ' A row is used only when C01 is not blank and C02 is a number above zero. C02 is the
        ' multiplier for every component quantity and amount, and requiring it above zero keeps
        ' the branch test below from dividing by zero.
        For i1 = 0 To tmpDateGR.Rows.Count - 1
            If Trim(tmpDateGR.Rows(i1).Item("C01") & "") <> "" Then
                If IsNumeric(tmpDateGR.Rows(i1).Item("C02") & "") = True Then
                    If Convert.ToDouble(tmpDateGR.Rows(i1).Item("C02") & "") > 0 Then
                        ' One GR statement is written for every qualifying row before any
                        ' component lookup, so it exists even when the item has no component rows;
                        ' C01 is written both in the code column and again in a later column.
                        strSQL = " insert into " & Ft_TableTemp(cTBB011GRtxt) & " (" & LangTBHand(cTBB011GR) & ") values ("
                        strSQL += SqlInsert(cTxA01, False) & ","
                        strSQL += SqlInsert(cTxA02, False) & ","
                        strSQL += SqlInsert(intGRRow, True) & ","
                        strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C01") & "", False) & ","
                        strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C02") & "", True) & ","
                        strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C03") & "", True) & ","
                        strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C04") & "", True) & ","
                        strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C05") & "", False) & ","
                        strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C06") & "", True) & ","
                        strSQL += SqlInsert("", False) & ","
                        strSQL += SqlInsert("", False) & ","
                        strSQL += SqlInsert("", False) & ","
                        strSQL += SqlInsert("", False) & ","
                        strSQL += SqlInsert("", False) & ","
                        strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C13") & "", False) & ","
                        strSQL += SqlInsert("0", True) & ","
                        strSQL += SqlInsert("0", True) & ","
                        strSQL += SqlInsert("0", True) & ","
                        strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C01") & "", False) & ","
                        strSQL += String.Format("{0},", SqlInsert(tmpDateGR.Rows(i1).Item("C18") & "", False))
                        strSQL += String.Format("{0},", SqlInsert("", False))
                        strSQL += String.Format("{0},", SqlInsert("", False))
                        strSQL += String.Format("{0},", SqlInsert("", False))
                        strSQL += String.Format("{0},", SqlInsert("", False))
                        strSQL += String.Format("{0},", SqlInsert("", False))
                        strSQL += String.Format("{0},", SqlInsert("0", True))
                        strSQL += String.Format("{0},", SqlInsert("0", True))
                        strSQL += String.Format("{0},", SqlInsert("0", True))
                        strSQL += String.Format("{0},", SqlInsert("0", True))
                        strSQL += String.Format("{0},", SqlInsert("0", True))
                        strSQL += String.Format("{0})", SqlInsert("0", True))
                        sb.AppendLine(strSQL)

                        ' keyA01 drives every lookup, intTick2 is the row quantity, aryAmt is the
                        ' row amount, and keyA02 from C05 is copied into every component
                        ' statement.
                        keyA01 = tmpDateGR.Rows(i1).Item("C01") & ""
                        intTick2 = Convert.ToDouble(tmpDateGR.Rows(i1).Item("C02") & "")
                        aryAmt = tmpDateGR.Rows(i1).Item("C04") & ""
                        keyA02 = tmpDateGR.Rows(i1).Item("C05")
                        'check是否有組合
                        strSQL = " select C01,C09 from TBA011 where 1=1 "
                        strSQL += String.Format(" and A01={0}", SqlInsert(keyA01, False))
                        ' The shared command and adapter on AdoConn1 are reused for each lookup,
                        ' so CommandText and SelectCommand are set again before every Fill.
                        AdoConn1.objCmd.CommandText = strSQL
                        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                        AdoConn1.objAdapt.Fill(DataSets2)


                        ' A missing TBA011 row or a non-numeric C09 is treated as C09 = 0.
                        If DataSets2.Rows.Count = 0 OrElse Not IsNumeric(DataSets2.Rows(0).Item("C09")) Then
                            aryCode = "0"
                        Else
                            aryCode = DataSets2.Rows(0).Item("C09") '取商品組
                        End If
                        ' A non-numeric C04 counts as a zero amount.
                        If Not IsNumeric(aryAmt) Then
                            aryAmt = "0"
                        End If
                        ' Clear keeps the column layout, which suits the next iteration because
                        ' this query always returns the same two columns.
                        DataSets2.Clear()

                        ' Compares C09 with the per-unit amount C04 / C02 by exact Double
                        ' equality. Example: C09 = 100, C04 = 300, C02 = 3 gives 100 and takes
                        ' this branch, where each component's stored Amt and Qty are simply
                        ' multiplied by C02. C04 = 250 gives about 83.33 and goes to the else
                        ' branch. C09 = 0 with a zero amount also matches, since 0 / C02 = 0.
                        If CDbl(aryCode) = aryAmt / intTick2 Then '如果商品組金額=6500 直接轉入,每項商品數量不轉換
                            strSQL = " Select b.A01 as Code,b.C01 as DillCode,"
                            strSQL += " b.C02 as Qty,b.C03 as QAmt ,b.C04 as Amt "
                            strSQL += " from TBA011 a "
                            strSQL += " inner join TBA011GRSA b on a.A01=b.A01 "
                            ' Only items whose C51 is 'Y' have component rows here; for any other
                            ' item the join returns nothing and the row yields just its GR
                            ' statement.
                            strSQL += " where a.C51='Y'"
                            strSQL += String.Format(" and a.A01={0}", SqlInsert(keyA01, False))
                            AdoConn1.objCmd.CommandText = strSQL
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(DataSets1)
                            For i2 = 0 To DataSets1.Rows.Count - 1
                                strSQL = " insert into " & Ft_TableTemp(cTBB010ctxttxt) & " (" & LangTBHand(cTBB010ctxt) & " ) values ("
                                strSQL += SqlInsert(cTxA01, False) & ","
                                strSQL += SqlInsert(cTxA02, False) & ","
                                ' intSRow is written before it is increased, so the first
                                ' statement uses the value the caller passed in.
                                strSQL += SqlInsert(intSRow, True) & ","
                                strSQL += SqlInsert(DataSets1.Rows(i2).Item("DillCode") & "", False) & ","
                                ' QAmt is written as stored, while Amt and Qty are multiplied by
                                ' the row quantity and rounded to intRound places; a component of
                                ' quantity 2 on a row of quantity 3 is written as 6.
                                strSQL += SqlInsert(DataSets1.Rows(i2).Item("QAmt") & "", True) & ","
                                strSQL += SqlInsert(RoundS(DataSets1.Rows(i2).Item("Amt") * intTick2, intRound), True) & ","
                                strSQL += SqlInsert(keyA02, False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C06"), True) & "," '商品組售價
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C13") & "", False) & ","
                                strSQL += SqlInsert("0", True) & ","
                                strSQL += SqlInsert(RoundS(DataSets1.Rows(i2).Item("Qty") * intTick2, intRound), True) & ","
                                strSQL += SqlInsert("0", True) & ","
                                strSQL += String.Format("{0})", SqlInsert(keyA01, False))
                                intSRow += 1
                                sb.AppendLine(strSQL)
                            Next
                            DataSets1.Clear()
                            ' Reset also drops the columns, so the next Fill builds the layout for
                            ' the TBA011GRIT query from scratch.
                            DataSets1.Reset()
                            strSQL = " Select b.A01 as Code,b.C01 as DillCode,"
                            strSQL += "b.C02 as Qty,b.C03 as QAmt,b.C04 as Amt "
                            strSQL += " from TBA011 a"
                            strSQL += " inner join TBA011GRIT b on a.A01=b.A01 "
                            strSQL += " where a.C51='Y'"
                            strSQL += String.Format(" and a.A01={0}", SqlInsert(keyA01, False))
                            AdoConn1.objCmd.CommandText = strSQL
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(DataSets1)
                            For i3 = 0 To DataSets1.Rows.Count - 1
                                ' This value list follows a different order from the TBB010 one:
                                ' the scaled quantity comes right after the component code, and
                                ' trailing blank and zero values fill the remaining columns of the
                                ' TBB011 list.
                                strSQL = " insert into " & Ft_TableTemp(cTBB011ctxttxt) & " (" & LangTBHand(cTBB011ctxt) & " ) values ("
                                strSQL += SqlInsert(cTxA01, False) & ","
                                strSQL += SqlInsert(cTxA02, False) & ","
                                strSQL += SqlInsert(intIRow, True) & ","
                                strSQL += SqlInsert(DataSets1.Rows(i3).Item("DillCode") & "", False) & ","
                                strSQL += SqlInsert(RoundS(DataSets1.Rows(i3).Item("Qty") * intTick2, intRound), True) & "," '數量
                                strSQL += SqlInsert(DataSets1.Rows(i3).Item("QAmt"), True) & ","    '原幣金額
                                strSQL += SqlInsert(RoundS(DataSets1.Rows(i3).Item("Amt") * intTick2, intRound), True) & ","  '本位幣金額
                                strSQL += SqlInsert(keyA02, False) & ","
                                strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C06"), True) & "," '商品組售價
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C13"), False) & ","
                                strSQL += SqlInsert("0", True) & ","
                                strSQL += SqlInsert("0", True) & ","
                                strSQL += SqlInsert("0", True) & ","
                                strSQL += String.Format("{0},", SqlInsert(keyA01, False))
                                strSQL += String.Format("{0},", SqlInsert("", False))
                                strSQL += String.Format("{0},", SqlInsert("", False))
                                strSQL += String.Format("{0},", SqlInsert("", False))
                                strSQL += String.Format("{0},", SqlInsert("", False))
                                strSQL += String.Format("{0},", SqlInsert("", False))
                                strSQL += String.Format("{0},", SqlInsert("", False))
                                strSQL += String.Format("{0},", SqlInsert("0", True))
                                strSQL += String.Format("{0},", SqlInsert("0", True))
                                strSQL += String.Format("{0},", SqlInsert("0", True))
                                strSQL += String.Format("{0},", SqlInsert("0", True))
                                strSQL += String.Format("{0},", SqlInsert("0", True))
                                strSQL += String.Format("{0})", SqlInsert("0", True))
                                sb.AppendLine(strSQL)
                                intIRow += 1
                            Next
                            DataSets1.Clear()
                            DataSets1.Reset()
                            ' GR numbering advances and the written flag is set even when neither
                            ' component query returned rows.
                            intGRRow += 1
                            leUpData = True

                        Else
                            '金額或數量不等於商品組金額時
                            aryAmtAll = 0
                            aryDillAmtDif = 0
                            aryDillQtyAmt = 0
                            ' The full row amount is the starting point for the remainder logic
                            ' below.
                            aryAmtAll = CDbl(aryAmt)
                            '檢查是否有組合商品
                            strSQL = " Select b.A01 as Code,b.C01 as DillCode,"
                            strSQL += " b.C02 as Qty,"     '單頭的數量
                            strSQL += " b.C03 as QAmt,"    '單頭的原幣金額
                            strSQL += " b.C04 as Amt " ' 單頭的金額
                            strSQL += " from TBA011 a "
                            strSQL += " inner join TBA011GRSA b on a.A01=b.A01 "
                            strSQL += " where a.C51='Y'"
                            strSQL += String.Format(" and a.A01={0}", SqlInsert(keyA01, False))
                            AdoConn1.objCmd.CommandText = strSQL
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(DataSets1)
                            'DataSets3 單身
                            strSQL = " Select b.A01 as Code,b.C01 as DillCode,"
                            strSQL += " b.C02 as Qty,"
                            strSQL += " b.C03 as QAmt,"
                            strSQL += " b.C04 as Amt "
                            strSQL += " from TBA011 a"
                            strSQL += " inner join TBA011GRIT b on a.A01=b.A01 "
                            strSQL += " where a.C51='Y'"
                            strSQL += String.Format(" and a.A01={0}", SqlInsert(keyA01, False))
                            AdoConn1.objCmd.CommandText = strSQL
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(DataSets3)

                            ' With C09 = 0 there is no base to share by, so the whole amount goes
                            ' to the first TBA011GRIT row, or to the first TBA011GRSA row when
                            ' there are no TBA011GRIT rows, and all other rows get 0. Example:
                            ' amount 500 with two TBA011GRIT rows and one TBA011GRSA row gives
                            ' 500, 0 and 0. Quantities are still multiplied by C02.
                            If CDbl(aryCode) = 0 Then
                                For i6 = 0 To DataSets3.Rows.Count - 1
                                    If aryAmtAll = 0 Then
                                        DataSets3.Rows(i6).Item("Amt") = 0
                                        DataSets3.Rows(i6).Item("Qty") = RoundS(DataSets3.Rows(i6).Item("Qty") * intTick2, intRound)
                                    Else
                                        DataSets3.Rows(i6).Item("Amt") = aryAmtAll
                                        aryAmtAll = 0
                                        DataSets3.Rows(i6).Item("Qty") = RoundS(DataSets3.Rows(i6).Item("Qty") * intTick2, intRound)
                                    End If
                                Next

                                For i7 = 0 To DataSets1.Rows.Count - 1
                                    If aryAmtAll = 0 Then
                                        DataSets1.Rows(i7).Item("Amt") = 0
                                        DataSets1.Rows(i7).Item("Qty") = RoundS(DataSets1.Rows(i7).Item("Qty") * intTick2, intRound)
                                    Else
                                        DataSets1.Rows(i7).Item("Amt") = aryAmtAll
                                        aryAmtAll = 0
                                        DataSets1.Rows(i7).Item("Qty") = RoundS(DataSets1.Rows(i7).Item("Qty") * intTick2, intRound)
                                    End If
                                Next
                            Else
                                ' Each component's share is its stored Amt divided by C09, applied
                                ' to the actual row amount and rounded to whole units. Example:
                                ' C09 = 1000, component Amts 600 and 400 and a row amount of 1500
                                ' give 900 and 600.
                                For i2 = 0 To DataSets1.Rows.Count - 1
                                    ' 比率 = 單身單價/成本
                                    aryDillAmtDif = DataSets1.Rows(i2).Item("Amt") / aryCode ' 單頭單身金額/成本
                                    aryDillQtyAmt = RoundS(CDbl(aryAmt) * aryDillAmtDif, 0) ' 金額=現在金額*比率

                                    DataSets1.Rows(i2).Item("Amt") = aryDillQtyAmt
                                    DataSets1.Rows(i2).Item("Qty") = RoundS(DataSets1.Rows(i2).Item("Qty") * intTick2, intRound)
                                Next
                                For i5 = 0 To DataSets3.Rows.Count - 1
                                    ' 比率 = 單身單價/成本
                                    aryDillAmtDif = DataSets3.Rows(i5).Item("Amt") / aryCode ' 單頭單身金額/成本
                                    aryDillQtyAmt = RoundS(CDbl(aryAmt) * aryDillAmtDif, 0) ' 金額=現在金額*比率

                                    DataSets3.Rows(i5).Item("Amt") = aryDillQtyAmt
                                    DataSets3.Rows(i5).Item("Qty") = RoundS(DataSets3.Rows(i5).Item("Qty") * intTick2, intRound)
                                Next
                                '正確處理
                                For i6 = 0 To DataSets1.Rows.Count - 1
                                    If i6 = DataSets1.Rows.Count - 1 Then
                                        If DataSets3.Rows.Count = 0 Then
                                            DataSets1.Rows(i6).Item("Amt") = aryAmtAll
                                            aryAmtAll = 0
                                        Else
                                            aryAmtAll -= CDbl(DataSets1.Rows(i6).Item("Amt"))
                                        End If
                                    Else
                                        aryAmtAll -= CDbl(DataSets1.Rows(i6).Item("Amt"))
                                    End If
                                Next
                                ' When DataSets3 is empty this loop does nothing, and the
                                ' remainder was already placed by the pass above.
                                For i4 = 0 To DataSets3.Rows.Count - 1
                                    If i4 = DataSets3.Rows.Count - 1 Then
                                        DataSets3.Rows(i4).Item("Amt") = aryAmtAll
                                        aryAmtAll = 0
                                    Else
                                        aryAmtAll -= CDbl(DataSets3.Rows(i4).Item("Amt"))
                                    End If
                                Next
                            End If
                            '依狀況處理
                            For i3 = 0 To DataSets1.Rows.Count - 1
                                strSQL = " insert into " & Ft_TableTemp(cTBB010ctxttxt) & " (" & LangTBHand(cTBB010ctxt) & " ) values ("
                                strSQL += SqlInsert(cTxA01, False) & ","
                                strSQL += SqlInsert(cTxA02, False) & ","
                                strSQL += SqlInsert(intSRow, True) & ","
                                strSQL += SqlInsert(DataSets1.Rows(i3).Item("DillCode") & "", False) & ","
                                strSQL += SqlInsert(DataSets1.Rows(i3).Item("QAmt") & "", True) & ","   '原幣金額
                                strSQL += SqlInsert(DataSets1.Rows(i3).Item("Amt"), True) & ","    '本位幣金額
                                strSQL += SqlInsert(keyA02, False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C06"), True) & "," '商品組售價
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C13") & "", False) & ","
                                strSQL += SqlInsert("0", True) & ","
                                strSQL += SqlInsert(DataSets1.Rows(i3).Item("Qty"), True) & ","
                                strSQL += SqlInsert("0", True) & ","
                                strSQL += String.Format("{0})", SqlInsert(keyA01, False))
                                ' The counter increases after each statement, matching the
                                ' numbering used in the other branch.
                                intSRow += 1
                                sb.AppendLine(strSQL)
                            Next
                            ' Reset before the next source row so its Fill starts with no rows and
                            ' no columns.
                            DataSets1.Clear()
                            DataSets1.Reset()
                            For i4 = 0 To DataSets3.Rows.Count - 1
                                strSQL = " insert into " & Ft_TableTemp(cTBB011ctxttxt) & " (" & LangTBHand(cTBB011ctxt) & " ) values ("
                                strSQL += SqlInsert(cTxA01, False) & ","
                                strSQL += SqlInsert(cTxA02, False) & ","
                                strSQL += SqlInsert(intIRow, True) & ","
                                strSQL += SqlInsert(DataSets3.Rows(i4).Item("DillCode") & "", False) & ","
                                ' Qty here is the value already multiplied by C02 above, and Amt
                                ' is the shared-out amount, including any remainder placed on the
                                ' last row.
                                strSQL += SqlInsert(DataSets3.Rows(i4).Item("Qty"), True) & "," '數量
                                strSQL += SqlInsert(DataSets3.Rows(i4).Item("QAmt"), True) & ","    '原幣金額
                                strSQL += SqlInsert(DataSets3.Rows(i4).Item("Amt"), True) & ","  '本位幣金額
                                strSQL += SqlInsert(keyA02, False) & ","
                                strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C06"), True) & "," '商品組售價
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert("", False) & ","
                                strSQL += SqlInsert(tmpDateGR.Rows(i1).Item("C13"), False) & ","
                                strSQL += SqlInsert("0", True) & ","
                                strSQL += SqlInsert("0", True) & ","
                                strSQL += SqlInsert("0", True) & ","
                                strSQL += String.Format("{0},", SqlInsert(keyA01, False))
                                strSQL += String.Format("{0},", SqlInsert("", False))
                                strSQL += String.Format("{0},", SqlInsert("", False))
                                strSQL += String.Format("{0},", SqlInsert("", False))
                                strSQL += String.Format("{0},", SqlInsert("", False))
                                strSQL += String.Format("{0},", SqlInsert("", False))
                                strSQL += String.Format("{0},", SqlInsert("", False))
                                strSQL += String.Format("{0},", SqlInsert("0", True))
                                strSQL += String.Format("{0},", SqlInsert("0", True))
                                strSQL += String.Format("{0},", SqlInsert("0", True))
                                strSQL += String.Format("{0},", SqlInsert("0", True))
                                strSQL += String.Format("{0},", SqlInsert("0", True))
                                strSQL += String.Format("{0})", SqlInsert("0", True))
                                sb.AppendLine(strSQL)

                                intIRow += 1
                            Next

                            ' DataSets3 is emptied here because only this branch fills it.
                            DataSets3.Clear()
                            DataSets3.Reset()
                            intGRRow += 1
                            leUpData = True
                        End If
                    End If
                End If
            End If
        Next
        ' Clears only the local reference; the caller's mydt4 table and its rows are left as they
        ' are.
        tmpDateGR = Nothing


    End Sub
End Module
