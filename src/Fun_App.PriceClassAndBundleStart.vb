' Applies customer-kind price offers and prepares bundle-sales offers for the two detail tables of
' a document, mydt2 and mydt3. offtableKind looks up the customer's kind code and then works on
' each table in three steps: Kindoffid joins the table's C01 codes into a quoted SQL list,
' KindofftoTB loads the matching offer rows with display labels, and Kindofftable writes prices,
' discounts and labels into the lines. comp_start runs only when three global switches allow
' automatic bundle sales. It then calls validation and comp_set steps in a fixed order, and the
' comptb built by comp_set1 is shared by comp_set3 and comp_set5. comp_start reports failures back
' through the ByRef msgx string.
Imports EZTSlogic.Tool.Fun_DataTable
Imports EZTSlogic.Tool.Fun_Number
Imports EZTSlogic.Tool.Fun_String
Imports System.Windows.Forms
Imports EZTSlogic.ClassGlobal
Imports EZTSlogic

Partial Module Fun_App

#Region "off table"

    ''' <summary>
    ''' offtableKind(計算優惠組合Kind)
    ''' </summary>
    ''' <param name="loadtb1"></param>
    ''' <param name="loadtb2"></param>
    ''' <param name="TxtC04"></param>
    ''' <returns></returns>
    ''' <remarks>2015/1/19★</remarks>
    Public Function offtableKind(ByVal loadtb1 As Boolean, ByVal loadtb2 As Boolean, ByRef TxtC04 As TextBox, ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByVal By倉庫代號 As String) As Boolean
        ' A blank customer code means no kind lookup is done: both tables are left untouched and
        ' False is returned.
        If TxtC04.Text.Trim = "" Then
            Return False
        End If
        Dim Sql As String = ""
        Dim strKindarr1 As String = ""
        Dim mydts1old As New DataTable
        Dim mydts2old As New DataTable
        Dim str1 As String = ""
        Sql = "select rtrim(" & MLogin.Ft_IIF_Isnull("a.C42", "''") & ") as Kind1 from TBA037 a" & _
            " where a.A01 = '" & Replace(TxtC04.Text, "'", "''") & "'"
        ' Kind1 is the trimmed C42 of the customer row in TBA037, and this kind code selects which
        ' offer rows KindofftoTB reads.
        strKindarr1 = Fun_Days.Fun_GetData(AdoConn1, Sql)

        ' With no kind code, both tables still go through offtoTBop with the current pub_價別
        ' (results ignored), and False tells the caller that no kind offer was applied.
        If strKindarr1.Trim = "" Then
            If offtoTBop("A", mydt2, By倉庫代號, False, -1, False, True, pub_價別) = True Then
            End If
            If offtoTBop("B", mydt3, By倉庫代號, False, -1, False, True, pub_價別) = True Then
            End If
            Return False
        End If

        ' loadtb1 and loadtb2 choose which tables get kind offers; mydt2 is always handled as type
        ' "A" and mydt3 as type "B".
        If loadtb1 = True Then
            If Kindoffid(mydt2, str1) = True Then
                If str1 <> "" Then
                    If KindofftoTB("A", strKindarr1, mydts1old, str1) = True Then
                        If Kindofftable("A", mydts1old, mydt2, By倉庫代號) = True Then
                        End If
                    End If
                End If
            End If
        End If
        ' Kindoffid appends to its ByRef string, so str1 must be emptied here or mydt3's list
        ' would start with mydt2's codes.
        str1 = ""
        If loadtb2 = True Then
            If Kindoffid(mydt3, str1) = True Then
                If str1 <> "" Then
                    If KindofftoTB("B", strKindarr1, mydts2old, str1) = True Then
                        If Kindofftable("B", mydts2old, mydt3, By倉庫代號) = True Then
                        End If
                    End If
                End If
            End If
        End If

        ' True only means a kind code was found, even if no line was changed.
        Return True
    End Function

    ''' <summary>找出本張單據的BA11kind</summary>
    ''' <param name="tbd"></param>
    ''' <param name="dimid"></param>
    ''' <returns></returns>
    ''' <remarks>2015/1/19★</remarks>
    Public Function Kindoffid(ByRef tbd As DataTable, ByRef dimid As String) As Boolean
        ' An empty table gives False, so callers never build an IN () clause with nothing in it.
        If tbd.Rows.Count = 0 Then
            Return False
        End If
        Dim i As Integer
        Try
            For i = 0 To tbd.Rows.Count - 1 Step 1
                ' Each code is quoted with embedded quotes doubled; rows P1 and O'K give
                ' 'P1','O''K' once the trailing comma is cut off below.
                dimid = dimid & "'" & Replace(tbd.Rows(i).Item("C01").ToString, "'", "''") & "',"
            Next
            dimid = Strings.Left(dimid, Len(dimid) - 1)
        Catch ex As Exception
            ' Any exception, such as a missing C01 column, returns False, and dimid may already
            ' hold a partial list.
            Return False
        End Try
        Return True
    End Function

    ''' <summary>優惠組合類別轉到ooff</summary>
    ''' <param name="TYPE1"></param>
    ''' <param name="userkind"></param>
    ''' <param name="tboff"></param>
    ''' <param name="dimid"></param>
    ''' <returns></returns>
    ''' <remarks>2015/1/19★</remarks>
    Public Function KindofftoTB(ByVal TYPE1 As String, ByVal userkind As String, ByRef tboff As DataTable, ByRef dimid As String) As Boolean
        Dim sql As String = ""
        Dim i As Integer = 0
        Try
            ' In each UNION, the first SELECT matches the offer's a02 against the line's category
            ' column c04 and brackets d.c01 into ps1, while the second matches the item code
            ' itself and leaves ps1 empty. dimid is inserted as is, so it must be an already
            ' quoted list as Kindoffid builds.
            If TYPE1 = "B" Then
                ' Type "B" reads TBA011 with offer kinds 'A' (category) and 'B' (item), takes the
                ' original price from c09 and also requires a blank C17.
                sql = "select b.A01,a.A03,b.c01 as 名稱,a.c01 as 數據,a.c03 as 類別,c.c01 as 價格別,b.c09 as 原價,'['+d.c01+']' as ps1" & _
                    " from ((TBA011Pr a inner join TBA011 b on a.a02 = b.c04) inner join TBA011PrTy c on a.a01 = c.a01)" & _
                    " inner join TBA013 d on b.c04 = d.a01" & _
                    " where a.a01='" & Replace(userkind, "'", "''") & "' and a.a03 ='A' and b.a01 in (" & dimid & ")" & _
                    " and rtrim(b.C17) =''" &
                    " union select b.A01,a.A03,b.c01 as 名稱,a.c01 as 數據,a.c03 as 類別,c.c01 as 價格別,b.c09 as 原價,'' as ps1" & _
                    " from (TBA011Pr a inner join TBA011 b on a.a02 = b.a01) inner join TBA011PrTy c on a.a01 = c.a01" & _
                    " where a.a01='" & Replace(userkind, "'", "''") & "' and a.a03 ='B' and b.a01 in (" & dimid & ")" &
                    " and rtrim(b.C17) =''"
            Else
                ' Every other type reads TBA015/TBA014 with offer kinds 'C' (category) and 'D'
                ' (item), taking the original price from c02.
                sql = "select b.A01,a.A03,b.c01 as 名稱,a.c01 as 數據,a.c03 as 類別,c.c01 as 價格別,b.c02 as 原價,'['+d.c01+']' as ps1" & _
                    " from ((TBA011Pr a inner join TBA015 b on a.a02 = b.c04) inner join TBA011PrTy c on a.a01 = c.a01)" & _
                    " inner join TBA014 d on b.c04 = d.a01" & _
                    " where a.a01='" & Replace(userkind, "'", "''") & "' and a.a03 ='C' and b.a01 in (" & dimid & ")" & _
                    " union select b.A01,a.A03,b.c01 as 名稱,a.c01 as 數據,a.c03 as 類別,c.c01 as 價格別,b.c02 as 原價,'' as ps1" & _
                    " from (TBA011Pr a inner join TBA015 b on a.a02 = b.a01) inner join TBA011PrTy c on a.a01 = c.a01" & _
                    " where a.a01='" & Replace(userkind, "'", "''") & "' and a.a03 ='D' and b.a01 in (" & dimid & ")"
            End If
            ' After loading, each row's ps1 is rewritten into the label that Kindofftable later
            ' stores on the document line.
            If Fun_Days.Fun_GetData(AdoConn1, sql, tboff) = True Then
                For i = 0 To tboff.Rows.Count - 1 Step 1
                    ' 類別 "A" marks a percentage offer, so the label shows the original price and
                    ' "折扣: data%"; any other 類別 is a fixed offer price shown as "優惠價".
                    If tboff.Rows(i).Item("類別").ToString = "A" Then
                        tboff.Rows(i).Item("ps1") = tboff.Rows(i).Item("名稱").ToString & " " & tboff.Rows(i).Item("ps1").ToString & "[" & pub_價別 & tboff.Rows(i).Item("價格別").ToString & fw("] 原單價: ") & FormatRound(tboff.Rows(i).Item("原價").ToString, False) & fw(" 折扣: ") & FormatRound(tboff.Rows(i).Item("數據").ToString, False) & "%"
                    Else
                        tboff.Rows(i).Item("ps1") = tboff.Rows(i).Item("名稱").ToString & " " & tboff.Rows(i).Item("ps1").ToString & "[" & pub_價別 & tboff.Rows(i).Item("價格別").ToString & fw("] 原單價: ") & FormatRound(tboff.Rows(i).Item("原價").ToString, False) & fw(" 優惠價: ") & FormatRound(tboff.Rows(i).Item("數據").ToString, False)
                    End If
                Next
                Return True
            End If
        Catch ex As Exception
            ' Only an exception yields False; a load that returns False still reaches the final
            ' Return True.
            Return False
        End Try
        Return True
    End Function

    ''' <summary>優惠組合planlist轉到ooff</summary>
    ''' <param name="type1"></param>
    ''' <param name="tboff"></param>
    ''' <param name="tbd"></param>
    ''' <returns></returns>
    ''' <remarks>2015/1/19★</remarks>
    Public Function Kindofftable(ByVal type1 As String, ByRef tboff As DataTable, ByRef tbd As DataTable, ByVal By倉庫代號 As String) As Boolean
        Dim i As Integer
        ' An empty table returns False before offtoTBop is called.
        If tbd.Rows.Count = 0 Then Return False
        Dim okcheck As Boolean = False
        ' offtoTBop runs on the lines first and its result is ignored, so kind offers are applied
        ' on top of whatever it sets.
        If offtoTBop(type1, tbd, By倉庫代號, False, -1, False, True, pub_價別) = True Then
        End If
        ' Type "A" uses C15/C18/C07/C03/C02/C22; the other branch uses C07/C11/C06/C04/C03/C02 for
        ' the same roles.
        If type1 = "A" Then '進貨
            For i = 0 To tbd.Rows.Count - 1 Step 1
                ' Only lines with a blank C15 are priced here, and lines whose label already
                ' carries the add-on, gift or manual-discount marker keep their values.
                If tbd.Rows(i).Item("C15").ToString.Trim = "" Then
                    If InStr_fw(tbd.Rows(i).Item("C18").ToString.Trim, pub_加購品) <> 0 Or _
                        InStr_fw(tbd.Rows(i).Item("C18").ToString.Trim, pub_贈品) <> 0 Or _
                        InStr_fw(tbd.Rows(i).Item("C18").ToString.Trim, pub_手動折扣) <> 0 Then
                        Continue For
                    End If
                    tboff.DefaultView.RowFilter = "A01='" & tbd.Rows(i).Item("C01").ToString.Trim() & "'"
                    ' Sorting A03 descending puts the item-level row ('D', or 'B' for type "B")
                    ' ahead of the category row ('C' or 'A'), so row 0 is the more specific offer
                    ' when both exist.
                    tboff.DefaultView.Sort = "A03 desc " '<--需要排序
                    If tboff.DefaultView.Count <> 0 Then
                        If tboff.DefaultView(0).Item("類別").ToString = "A" Then
                            ' A percentage is applied only to lines still at 100%, so a repeat run
                            ' does not compound it: C03 200 with data 90 becomes 180, and on the
                            ' next run C07 is 90 so the line is skipped.
                            If tbd.Rows(i).Item("C07").ToString.Trim = "100" Then '但當第一次套用每筆商品都未修改折扣%
                                tbd.Rows(i).Item("C07") = tboff.DefaultView(0).Item("數據").ToString
                                tbd.Rows(i).Item("C03") = tbd.Rows(i).Item("C03") * tbd.Rows(i).Item("C07") / 100
                                tbd.Rows(i).Item("C18") = tboff.DefaultView(0).Item("ps1").ToString
                                okcheck = True
                            End If
                        Else
                            ' A fixed-price offer is applied on every run: unit price C02 is
                            ' replaced, C03 becomes C02 × C22 (50 × 3 = 150) and C07 goes back to
                            ' 100.
                            tbd.Rows(i).Item("C02") = tboff.DefaultView(0).Item("數據").ToString
                            tbd.Rows(i).Item("C03") = Convert.ToDouble(tbd.Rows(i).Item("C02")) * Convert.ToDouble(tbd.Rows(i).Item("C22"))
                            tbd.Rows(i).Item("C18") = tboff.DefaultView(0).Item("ps1").ToString
                            tbd.Rows(i).Item("C07") = "100"
                            okcheck = True
                        End If
                    End If
                    ' Clearing the filter lets the next line filter afresh and leaves tboff
                    ' unfiltered for the caller; the sort stays in place.
                    tboff.DefaultView.RowFilter = ""
                End If
            Next
        Else
            For i = 0 To tbd.Rows.Count - 1 Step 1
                ' Same rules as the type "A" branch, gated on a blank C07 with labels in C11.
                If tbd.Rows(i).Item("C07").ToString.Trim = "" Then
                    If InStr_fw(tbd.Rows(i).Item("C11").ToString.Trim, pub_加購品) <> 0 Or _
                        InStr_fw(tbd.Rows(i).Item("C11").ToString.Trim, pub_贈品) <> 0 Or _
                        InStr_fw(tbd.Rows(i).Item("C11").ToString.Trim, pub_手動折扣) <> 0 Then
                        Continue For
                    End If
                    tboff.DefaultView.RowFilter = "A01='" & tbd.Rows(i).Item("C01").ToString.Trim() & "'"
                    tboff.DefaultView.Sort = "A03 desc  " '<--需要排序
                    If tboff.DefaultView.Count <> 0 Then
                        If tboff.DefaultView(0).Item("類別").ToString = "A" Then
                            ' Percentage case: C04 200 with data 90 becomes 180, and only while
                            ' C06 is still 100.
                            If tbd.Rows(i).Item("C06").ToString.Trim = "100" Then '但當第一次套用每筆商品都未修改折扣%
                                tbd.Rows(i).Item("C06") = tboff.DefaultView(0).Item("數據").ToString
                                tbd.Rows(i).Item("C04") = tbd.Rows(i).Item("C04") * tbd.Rows(i).Item("C06") / 100
                                tbd.Rows(i).Item("C11") = tboff.DefaultView(0).Item("ps1").ToString
                                okcheck = True
                            End If
                        Else
                            ' Fixed price: C03 takes the offer price and C04 becomes price × C02
                            ' (40 × 2 = 80); C06 is reset to 100.
                            tbd.Rows(i).Item("C03") = tboff.DefaultView(0).Item("數據").ToString
                            tbd.Rows(i).Item("C04") = Convert.ToDouble(tboff.DefaultView(0).Item("數據").ToString) * Convert.ToDouble(tbd.Rows(i).Item("C02"))
                            tbd.Rows(i).Item("C11") = tboff.DefaultView(0).Item("ps1").ToString
                            tbd.Rows(i).Item("C06") = "100"
                            okcheck = True
                        End If
                    End If
                    tboff.DefaultView.RowFilter = ""
                End If
            Next
        End If
        ' True only if at least one line received an offer.
        If okcheck = True Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region


#Region "搭配銷售"
    ''' <summary>
    ''' comp_start
    ''' </summary>
    ''' <param name="mydt2"></param>
    ''' <param name="mydt3"></param>
    ''' <param name="DB"></param>
    ''' <param name="DataGridView1"></param>
    ''' <param name="DataGridView2"></param>
    ''' <param name="ComboC05"></param>
    ''' <param name="ItemColImage"></param>
    ''' <param name="msgx"></param>
    ''' <returns></returns>
    ''' <remarks>  
    ''' 2016/04/14★
    '''日期       改了什麼
    '''2017/3/22  加計算匯率</remarks> 
    Public Function comp_start(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef DB As ClassDB, ByRef DataGridView1 As DataGridView, _
                               ByRef DataGridView2 As DataGridView, ByRef ComboC05 As ComboBox, ByVal ItemColImage As Integer, ByRef msgx As String, ByVal By倉庫代號 As String, _
                               Optional ByVal resetps As Boolean = False, Optional ByVal ps1 As Boolean = True, Optional ByRef re_msg As Boolean = False, Optional bydec匯率 As Decimal = 1) As Boolean
        ' All three switches (PuC29 "Y", Pub_compro_use, PuC113 "A") must pass; otherwise msgx is
        ' emptied and False returned with re_msg left as it was.
        If PuC29 = "Y" Then '是否啟用搭配銷售功能/Y是,N否
        Else
            msgx = ""
            Return False
        End If
        If Pub_compro_use = True Then
        Else
            msgx = ""
            Return False
        End If
        If PuC113 = "A" Then '搭配銷售連動 Y有/N無/A自動 
        Else
            msgx = ""
            Return False
        End If
        Try
            ' re_msg is set only for these two validation failures, and their messages are built
            ' from fw text and pub_配對折扣.
            If comp_set0(mydt2, mydt3) = True Then
            Else
                msgx = fw("服務或商品數量有小數點,無法執行")
                re_msg = True
                Return False
            End If
            '2015/8 開始-凡是超過15個商品或服務，系統不執行自動計算【搭配銷售】，使用者可以使用藍色按鈕【搭配銷售】人工去套用搭配銷售優惠。
            If comp_set00(mydt2, mydt3) = True Then
            Else
                msgx = fw("商品或服務數量超過15") & strNewLine2 & fw("無法自動計算") & pub_配對折扣 & strNewLine2 & fw("請使用上方功能列【") & pub_配對折扣 & fw("】按鈕，手動代入") & pub_配對折扣 & "。"
                re_msg = True
                Return False
            End If
            '2015/8 結束

            end_edit_mydt(mydt2, mydt3)

            ' comp_set0_1 runs only when resetps is True, and its failure returns at once without
            ' raising.
            If resetps = True Then '是否重新記錄折扣單折扣資訊 true是
                If comp_set0_1(mydt2, mydt3) = True Then
                Else
                    msgx = fw("初始化錯誤")
                    Return False
                End If
            End If


            ' comptb is created once here so comp_set1, comp_set3 and comp_set5 all work on the
            ' same loaded offer rows.
            Dim comptb As New DataTable
            If comp_set1(mydt2, mydt3, comptb, DB, msgx, bydec匯率) = True Then 'comptb
            Else
                ' Each failing step's msgx is copied into Err.Description before Err.Raise; the
                ' catch then returns Err.Description through msgx and skips all later steps.
                Err.Description = msgx
                Err.Raise(1)
            End If
            If comp_set2(mydt2, mydt3, msgx) = True Then '回傳mydt2、mydt3狀態值


            Else
                Err.Description = msgx
                Err.Raise(1)
            End If

            ' tbadd holds prono1 and times1 string columns for comp_set3, and it is cleared and
            ' disposed only when every step succeeds.
            Dim tbadd As New DataTable
            tbadd.Columns.Add("prono1", GetType(String))
            tbadd.Columns.Add("times1", GetType(String))
            If comp_add_set1(mydt2, mydt3, msgx) = True Then '先前判別的套用流程內,選擇商品不可搭配銷售的部分
            Else
                Err.Description = msgx
                Err.Raise(1)
            End If
            If comp_set3(mydt2, mydt3, comptb, tbadd, msgx, ComboC05, DataGridView1, DataGridView2, ItemColImage, By倉庫代號, bydec匯率) = True Then '回傳mydt2、mydt3狀態值 Comp前置判斷C10未值的筆數為組合傳回true筆數  組合根據B01分組
            Else
                Err.Description = msgx
                Err.Raise(1)
            End If
            If comp_set4(mydt2, mydt3, DataGridView1, DataGridView2, ItemColImage, msgx) = True Then

            Else
                Err.Description = msgx
                Err.Raise(1)
            End If
            If comp_set5(mydt2, mydt3, comptb, msgx) = True Then
            Else
                Err.Description = msgx
                Err.Raise(1)
            End If
            tbadd.Rows.Clear()
            tbadd.Dispose()
        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 準備comptb(mydt-->comp),注意資料只會被載入一次，當全部處理過就無用了,B單comp有錢，頭單comp只有數量
    ''' </summary>
    ''' <param name="mydt2"></param>
    ''' <param name="mydt3"></param>
    ''' <param name="comptb">資料只會被載入一次，最後結果</param>
    ''' <param name="DB"></param>
    ''' <param name="msgx"></param>
    ''' <returns></returns>
    ''' <remarks>  
    ''' 2016/04/14★
    ''' </remarks>
    Public Function comp_set1(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef comptb As DataTable, ByRef DB As ClassDB, ByRef msgx As String, bydec匯率 As Decimal) As Boolean
        Dim xi As Integer = 0
        Dim Sqlstr As String = ""
        Dim dimid1 As String = ""
        Dim dimid2 As String = ""
        '尋找所有該單存在的來源單並query出所有資料
        Dim i As Integer = 0
        Try
            ' No service lines, or none that qualify, leaves dimid1 as ''.
            If mydt2.Rows.Count <> 0 Then
                For i = 0 To mydt2.Rows.Count - 1
                    ' Only service lines with empty C19, C18 and C15 can start a bundle offer.
                    If mydt2.Rows(i).Item("C19").ToString.Trim = "" And mydt2.Rows(i).Item("C18").ToString.Trim = "" And mydt2.Rows(i).Item("C15").ToString.Trim = "" Then
                        dimid1 = dimid1 & "'" & Replace(mydt2.Rows(i).Item("C01").ToString, "'", "''") & "',"
                    End If
                Next
                ' An empty list becomes '' so the IN ('') clause in the temp-table query stays
                ' valid SQL.
                If dimid1 = "" Then
                    dimid1 = "''"
                Else
                    dimid1 = Strings.Left(dimid1, Len(dimid1) - 1)
                End If
            Else
                dimid1 = "''"
            End If

            ' Item lines build dimid2 the same way, with the same quoting and fallback.
            If mydt3.Rows.Count <> 0 Then
                For i = 0 To mydt3.Rows.Count - 1
                    ' Item lines qualify only when C17, C12, C11 and C10 are all empty.
                    If mydt3.Rows(i).Item("C17").ToString.Trim = "" And mydt3.Rows(i).Item("C12").ToString.Trim = "" And mydt3.Rows(i).Item("C11").ToString.Trim = "" And mydt3.Rows(i).Item("C10").ToString.Trim = "" Then
                        dimid2 = dimid2 & "'" & Replace(mydt3.Rows(i).Item("C01").ToString, "'", "''") & "',"
                    End If
                Next
                If dimid2 = "" Then
                    dimid2 = "''"
                Else
                    dimid2 = Strings.Left(dimid2, Len(dimid2) - 1)
                End If
            Else
                dimid2 = "''"

            End If

            ' Creating, reading and dropping the temp table all run in one transaction on DB.Cn,
            ' so any exception rolls everything back.
            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
            ' t1 collects every offer group A01 that has at least one 'D' row naming a qualifying
            ' service code or one 'B' row naming a qualifying item code.
            Sqlstr = "select distinct a1.A01 into " & MLogin.Ft_TableTemp("t1") & " from (" & _
                " select distinct a.A01  from TBA011PrTyX a inner join TBA011PrX b on a.A01 = b.A01 where b.A03= 'D' and b.A02 in (" & dimid1 & ")" & _
                " union select distinct a.A01  from TBA011PrTyX a inner join TBA011PrX b on a.A01 = b.A01 where b.A03= 'B' and b.A02 in (" & dimid2 & ")" & _
                "  ) as a1"
            Fun_Days.Exec_Sql(DB, Sqlstr, 0, True, "")

            ' The whole of each matched group is loaded, not only the matching rows, with bingo1
            ' set to 0, bingo2 set to 'N' and name taken from TBA011PrTyX.C01.
            Sqlstr = "select b.*, " & MLogin.Ft_Cdbl("0") & " as bingo1,'N' as bingo2,a.C01 as name " &
                    " from TBA011PrTyX a inner join TBA011PrX b on a.A01 = b.A01 where b.A01 in (select A01 from " & MLogin.Ft_TableTemp("t1") & ")"
            ' Clearing first keeps a reused comptb from collecting rows across calls.
            comptb.Clear()

            If Fun_Days.Fun_GetData(DB, Sqlstr, comptb) = True Then


                '2017/3/22
                'B金額須改為依匯率算
                '可用匯率運算 for B 金額
                For xi = 0 To comptb.Rows.Count - 1 Step 1
                    ' Rows with C03 "B" carry money in C01, which is divided by the rate and
                    ' rounded with RoundS to PuC748; 300 at rate 30 becomes 10, and a rate of 1
                    ' leaves amounts unchanged.
                    If comptb.Rows(xi)("C03").ToString.Trim = "B" Then
                        If bydec匯率 <> 1 Then
                            comptb.Rows(xi)("C01") = RoundS(comptb.Rows(xi)("C01") / bydec匯率, PuC748) '不清楚是否計算後無條件捨去
                        End If
                    End If
                Next
            End If
            ' The temp table is dropped even when the load returned False, so the transaction
            ' commits without leaving t1 behind.
            Sqlstr = " Drop Table " & MLogin.Ft_TableTemp("t1")
            Fun_Days.Exec_Sql(DB, Sqlstr, 0, True, "")

            DB.objCmd.Transaction.Commit()
        Catch ex As Exception
            ' On any failure the transaction is rolled back and the error text is handed back
            ' through msgx.
            DB.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function

#End Region


End Module
