' Provides two lookup helpers. SelectDate seeds a UseDate calendar form with a start date and
' returns c_T. GetHelp switches on cIn to build a window title, column headers and a SQL query. It
' passes them, with the result array, to an sHelp form. It then switches on cOut to join the
' chosen row's columns with "|_|". Every array is sized with ReDim to the column count and used
' from index 1, so element n holds the nth selected column.
Imports System.Windows.Forms

Module ShowHelp
    '取日曆
    Public Function SelectDate(Optional ByVal cYmd As String = "", Optional ByVal strUser As String = "") As String

        ' c_T keeps the caller's text exactly as given and is what the function returns. cYmd may
        ' be reformatted below.
        Dim c_T As String, cStartDate As String
        Dim fm As UseDate
        c_T = cYmd
        ' A start date is taken from cYmd only when it is 10 characters long and parses as a date.
        ' Empty, shorter or unparsable input falls back to Fun_Days.Cdays, formatted the same way.
        If Len(cYmd) = 10 Then
            If IsDate(cYmd) Then
                ' Reformatting cYmd affects only cStartDate. c_T still holds the original string.
                cYmd = Fun_Days.FormatDay(CDate(cYmd), "yyyy/MM/dd")
                cStartDate = cYmd
            Else
                cStartDate = Fun_Days.FormatDay(CDate(Fun_Days.Cdays), "yyyy/MM/dd")
            End If
        Else
            cStartDate = Fun_Days.FormatDay(CDate(Fun_Days.Cdays), "yyyy/MM/dd")
        End If
        fm = New UseDate
        ' The form gets the normalized start date, the caller's original text and the user name.
        fm.SelectFormDate(cStartDate, c_T, strUser)
        Return c_T
    End Function


    Public Function GetHelp(ByVal cIn As String, ByVal cOut As String, Optional ByVal cData1 As String = "", _
                            Optional ByVal cData2 As String = "", Optional ByVal cData3 As String = "", _
                            Optional ByVal cData4 As String = "", Optional ByVal staffin As Boolean = True, _
                            Optional ByRef combohouse As ComboBox = Nothing, Optional ByVal form_name As String = "")
        Dim fm As sHelp
        Dim bHelp As Boolean
        ' These stay Nothing when cIn matches no case below, and are passed to gHelp as they are,
        ' along with an empty title and query.
        Dim Column_Size() As String = Nothing
        Dim row_value() As String = Nothing
        Dim Column_Name() As String = Nothing
        Dim help_name As String, help_sql As String
        Dim res_value As String
        help_name = ""
        help_sql = ""
        res_value = ""
        Dim cFind_String As String = ""
        Dim help_col As String = ""

        Select Case cIn

            '人員查詢
            Case "1"
                ' ReDim(3) creates indices 0 to 3. Index 0 is never set, so three entries line up
                ' with the three selected columns.
                ReDim Column_Size(3)
                ReDim Column_Name(3)
                ReDim row_value(3)
                help_name = "人員資料"
                Column_Size(1) = "員工碼"
                Column_Size(2) = "顯示名稱"
                Column_Size(3) = "真實姓名"

                '依照 staffin 選擇是否只顯示在職員工
                help_col = "A01,C02 as C01,C26 as C02"
                help_sql = "select " & help_col & " from TBA007 "
                ' staffin True keeps rows whose C22 is empty and False keeps rows whose C22 is not
                ' empty. Both also filter A01 by the cData1 prefix. Doubling quotes keeps an
                ' apostrophe inside the literal, so "O'B" becomes 'O''B%'.
                If staffin = True Then
                    help_sql = help_sql & " where C22='' and  A01 like '" & Replace(cData1, "'", "''") & "%' "
                Else
                    help_sql = help_sql & " where C22<>'' and  A01 like '" & Replace(cData1, "'", "''") & "%' "
                End If

                ' A non-blank cData2 appends one row with an empty A01 and the clear-selection
                ' label. Top 1 makes it a single row, provided TBA007 has any rows.
                If Not cData2.Trim = "" Then
                    help_sql += " union all"
                    help_sql += " select Top 1 '' as A01,'清除選擇' as C01,'清除選擇' as C02 from TBA007"
                End If
                ' The order by sorts the whole union, so the empty-A01 clear row comes ahead of
                ' the real codes.
                help_sql += " order by A01"


                '廠商
            Case "3"
                ReDim Column_Size(2)
                ReDim Column_Name(2)
                ReDim row_value(2)
                help_name = "廠商資料查詢"
                Column_Size(1) = "廠商代號"
                Column_Size(2) = "廠商名稱"
                ' A blank cData1 lists every row. Otherwise cData1 acts as an A01 prefix filter.
                If Fun_Days.Trim(cData1) = "" Then
                    help_sql = "select A01,C02 from TBA006 order by 1"
                Else
                    help_sql = "select A01,C02 from TBA006 where A01 like '" + Replace(cData1, "'", "''") + "%' order by 1"
                End If

                '收款方式
            Case "4"
                ReDim Column_Size(3)
                ReDim Column_Name(3)
                ReDim row_value(3)
                help_name = "收款方式"
                Column_Size(1) = "方式代號"
                Column_Size(2) = "方式名稱"
                Column_Size(3) = "自動沖帳"

                '依客戶分級判斷是否需要額外收費
                If Fun_Days.PuC140 = "B" Then
                    If form_name <> "" Then
                        If form_name = "frmDailySale" Then
                            help_sql = " select A01,C01,C02 from TBB009AC where A01 <> '00004'"
                        Else
                            ' The "where 1=1" lets the later condition be appended with " and"
                            ' whether or not a real filter is present.
                            help_sql = " select A01,C01,C02 from TBB009AC where 1=1"
                        End If
                    Else
                        help_sql = " select A01,C01,C02 from TBB009AC where 1=1"
                    End If
                Else
                    help_sql = " select A01,C01,C02 from TBB009AC where A01 <> '00004'"
                End If

                ' In this lookup cData1 is a code to exclude, not a prefix.
                If cData1.Trim <> "" Then help_sql += String.Format(" and A01<>'{0}'", Replace(cData1, "'", "''"))
                help_sql += " order by A01"

                '商品
            Case "5"
                ReDim Column_Size(2)
                ReDim Column_Name(2)
                ReDim row_value(2)
                help_name = "商品資料查詢"
                Column_Size(1) = "商品代號"
                Column_Size(2) = "名稱"
                If Fun_Days.Trim(cData1) = "" Then
                    help_sql = "select A01,C01 from TBA011  order by 1"
                Else
                    help_sql = "select A01,C01 from TBA011 Where A01 like '" + Replace(cData1, "'", "''") + "%' order by 1"
                End If
            
                '服務項目
            Case "6"
                ReDim Column_Size(3)
                ReDim Column_Name(3)
                ReDim row_value(3)
                help_name = "服務項目查詢"
                Column_Size(1) = "服務代號"
                Column_Size(2) = "簡稱"
                Column_Size(3) = "名稱"
                If Fun_Days.Trim(cData1) = "" Then
                    ' Rows whose short name C01 is blank or only spaces are dropped in both
                    ' branches.
                    help_sql = "select A01,C01,C03 from TBA015 where rtrim(C01) <>'' order by 1"
                Else
                    help_sql = "select A01,C01,C03 from TBA015 Where rtrim(C01) <>'' and A01 like '" + Replace(cData1, "'", "''") + "%' order by 1"
                End If

                '片語(髮型)
            Case "TBA029"
                ReDim Column_Size(1)
                ReDim Column_Name(1)
                ReDim row_value(1)
                help_name = "髮型片語查詢"
                Column_Size(1) = "名稱"
                ' Each phrase lookup from here to TBA035 has a single column, so only row_value(1)
                ' is ever filled for them.
                help_sql = "select C01 from TBA029 order by 1 "

                '片語(捲型)
            Case "TBA030"
                ReDim Column_Size(1)
                ReDim Column_Name(1)
                ReDim row_value(1)
                help_name = "捲型片語查詢"
                Column_Size(1) = "名稱"
                help_sql = "select C01 from TBA030 order by 1 "

                '片語(髮性型)
            Case "TBA031"
                ReDim Column_Size(1)
                ReDim Column_Name(1)
                ReDim row_value(1)
                help_name = "髮性片語查詢"
                Column_Size(1) = "名稱"
                help_sql = "select C01 from TBA031 order by 1 "

                '片語(券子)
            Case "TBA032"
                ReDim Column_Size(1)
                ReDim Column_Name(1)
                ReDim row_value(1)
                help_name = "券子片語查詢"
                Column_Size(1) = "名稱"
                help_sql = "select C01 from TBA032 order by 1 "

                '片語(髮色)
            Case "TBA033"
                ReDim Column_Size(1)
                ReDim Column_Name(1)
                ReDim row_value(1)
                help_name = "髮色片語查詢"
                Column_Size(1) = "名稱"
                help_sql = "select C01 from TBA033 order by 1 "

                '片語(染劑及數量)
            Case "TBA034"
                ReDim Column_Size(1)
                ReDim Column_Name(1)
                ReDim row_value(1)
                help_name = "染劑及數量片語查詢"
                Column_Size(1) = "名稱"
                help_sql = "select C01 from TBA034 order by 1 "

                '染髮片語(程序)
            Case "TBA035"
                ReDim Column_Size(1)
                ReDim Column_Name(1)
                ReDim row_value(1)
                help_name = "染髮程序片語查詢"
                Column_Size(1) = "名稱"
                help_sql = "select C01 from TBA035 order by 1 "

                '回數券
            Case "TBA051"
                ReDim Column_Size(4)
                ReDim Column_Name(4)
                ReDim row_value(4)
                help_name = "販售 回數券"
                Column_Size(1) = "回數券"
                Column_Size(2) = "名稱"
                Column_Size(3) = "有效天數"
                ' Column_Name carries per-column flags through to gHelp. Only some lookups set
                ' them, and the other entries stay Nothing.
                Column_Name(3) = "N"
                Column_Size(4) = "販售金額"
                Column_Name(4) = "Y"
                help_sql = " select A01,C01,C02,C04 from TBA151 order by A01"

                '回數券(抵扣)
            Case "TBB147"
                ReDim Column_Size(5)
                ReDim Column_Name(5)
                ReDim row_value(5)
                help_name = "抵扣 回數券"
                Column_Size(1) = "回數券"
                Column_Size(2) = "名稱"
                Column_Size(3) = "次數/金額"
                Column_Name(3) = "Y"
                Column_Size(4) = "有效日期"
                Column_Size(5) = "抵扣"

                ' The five selected fields match headers 1 to 5. The second is the TBA151 name in
                ' 「」 brackets followed by the TBA015 name. The left joins keep every TBB147 row
                ' even when the lookups find nothing.
                help_sql = " select a.A02,'「'+d.C01+'」'+c.C01,a.C03 as Qty,a.C02,a.A03 "
                help_sql += " from (((TBB147 a "
                help_sql += " left join TBA153 b on a.A02=b.A01 and a.A03=b.A02) "
                help_sql += " left join TBA015 c on b.A03=c.A01)"
                help_sql += " left join TBA151 d on a.A02=d.A01)"
                ' Unlike the other lookups, this one filters on cData2 rather than cData1.
                help_sql += " where a.A01='" + Replace(cData2, "'", "''") + "' order by 1 "
                '科目
            Case "frmCardOutOption"
                ReDim Column_Size(4)
                ReDim Column_Name(4)
                ReDim row_value(4)
                help_name = "科目"
                Column_Size(1) = "代號"
                Column_Size(2) = "名稱"
                Column_Size(3) = "科目碼"
                Column_Size(4) = "名稱"

                ' Both "名稱" columns are names: the first is the TBA015 item, the second is the
                ' TBA012 row matched through C11. Items flagged C38 = 'Y' or with a blank C11 are
                ' excluded.
                help_sql = "Select  a.A01,a.C01,a.C11,b.C01 from TBA015 a left join TBA012 b on a.C11=b.A01 "
                help_sql += " where a.C38<>'Y' and a.C11<>'' "
                help_sql += " Order by 1"

                '預約摘要
            Case "TBT001"
                ReDim Column_Size(1)
                ReDim Column_Name(1)
                ReDim row_value(1)
                help_name = "預約摘要"
                Column_Size(1) = "預約摘要"
                help_sql = "Select C01 from TBT001 order by 1"

            Case "TBT002"
                ReDim Column_Size(1)
                ReDim Column_Name(1)
                ReDim row_value(1)
                help_name = "簡訊摘要"
                Column_Size(1) = "簡訊摘要"
                help_sql = "Select C01 from TBT002 order by 1"
            Case "TBA103"
                ReDim Column_Size(4)
                ReDim Column_Name(4)
                ReDim row_value(4)
                help_name = "物流選擇"
                Column_Size(1) = "物流商碼"
                Column_Size(2) = "貨運碼"
                Column_Size(3) = "物流"
                Column_Size(4) = "貨運"
                ' The two TBA104 keys come first, so COL2 returns both codes needed to identify a
                ' carrier.
                help_sql = "Select b.A01,b.A02,a.C01,b.C01 from TBA103 a "
                help_sql += " inner join TBA104 b on a.A01=b.A01"
                help_sql += " where a.C10='' and b.C06<>'Y'"
                help_sql += " order by b.A01,b.A02"

        End Select

        ' For cIn "12" no form is shown, so bHelp stays False and the function returns cData1
        ' unchanged.
        Select Case cIn
            Case "12"
            Case Else
                fm = New sHelp
                ' A True result means a row was picked. The code below then reads that row from
                ' row_value.
                bHelp = fm.gHelp(help_name, help_sql, Column_Size, Column_Name, row_value)
        End Select
        If bHelp Then
            ' cOut picks which columns go into the result, joined by "|_|". For example, COL2 on
            ' lookup "3" yields "A01|_|C02". Asking for a column beyond the case's ReDim bound,
            ' such as COL4 with lookup "3", throws IndexOutOfRangeException.
            Select Case cOut
                Case "COL1"
                    res_value = row_value(1)
                Case "COL2"
                    res_value = row_value(1) + "|_|" + row_value(2)
                Case "COL3"
                    res_value = row_value(1) + "|_|" + row_value(2) + "|_|" + row_value(3)
                Case "COL4"
                    res_value = row_value(1) + "|_|" + row_value(2) + "|_|" + row_value(3) + "|_|" + row_value(4)
                Case "COL5"
                    res_value = row_value(1) + "|_|" + row_value(2) + "|_|" + row_value(3) + "|_|" + row_value(4) + "|_|" + row_value(5)
                Case "COL6"
                    res_value = row_value(1) + "|_|" + row_value(2) + "|_|" + row_value(3) + "|_|" + row_value(4) + "|_|" + row_value(5) + "|_|" + row_value(6)
                ' This line matches any of the three listed values.
                Case Is = "1.1", "frmDailySale", "frmReserveMsg"
                    res_value = row_value(1)
                Case "frmDailySaleCardEDIT"
                    ' With the TBB147 lookup this returns A02 and A03, the first and fifth
                    ' selected fields.
                    res_value = row_value(1) + "|_|" + row_value(5)
                Case "1.2"
                    res_value = row_value(1) + "|_|" + row_value(2)
                Case "1.3"
                    res_value = row_value(1) + "|_|" + row_value(3)
                Case "2.1"
                    res_value = row_value(1)
                Case "3.1"
                    res_value = row_value(1)
                Case "4.1"
                    res_value = row_value(1)
                Case "5.1"
                    res_value = row_value(1) + "|_|" + row_value(2)
                Case "6.1"
                    res_value = row_value(1)
                Case "7.1"
                    res_value = row_value(1) + "|_|" + row_value(2)
                Case "8.1"
                    res_value = row_value(1)
                Case "9.1"
                    res_value = row_value(1)
                Case "10.1"
                    res_value = row_value(1)
                Case "11.1"
                    ' Unlike the other cases, this joins the two columns with no separator and
                    ' trims the second.
                    res_value = row_value(1) + Fun_Days.Trim(row_value(2))
                Case "12.1"
                    res_value = row_value(1)
                Case "12.2"
                    ' This is the only case that returns the second column alone.
                    res_value = row_value(2)
                Case "14.1"
                    res_value = row_value(1)
                Case "frmHairDye", "frmHairPerm", "prnSalaryEmpHAI", "frmCodeToAcc", "frmEmpOption"
                    res_value = row_value(1)
                Case "frmCardOutOption"
                    res_value = row_value(1) + "|_|" + row_value(2)
            End Select
        Else
            ' When nothing is picked, the caller gets its own cData1 back, so a typed value is
            ' kept. A successful pick with an unlisted cOut returns the empty string that
            ' res_value started with.
            res_value = cData1
        End If
        Return res_value
    End Function

End Module
