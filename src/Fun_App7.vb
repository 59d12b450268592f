''' <summary>
''' Writes expense records: a header row into TBB012 and numbered detail rows into TBB013, both
''' keyed by the current store PubstrSalon. Every statement runs on the caller's DB.objCmd, so all
''' of them share whatever connection and transaction that command carries. fun_Other_商品出庫新增
''' validates its inputs, then calls sub_OtherMather with an empty number so that a new header
''' number is generated and handed back by reference. Header totals and deletion are delegated to
''' Bislogic: sub_OtherMatherUpSum turns a False result into a raised error, while fun_DelTBB012
''' returns False with the message in ErrMsg.
''' </summary>
Module Fun_App7
    ''' <summary>
    ''' Inserts a header only when byA01 is blank; a filled byA01 leaves the table untouched.
    ''' Because byA01 is ByRef, the newly generated number is written back into the caller's
    ''' variable.
    ''' </summary>
    Public Sub sub_OtherMather(ByRef DB As DALNOZASlogic.ClassDB, ByRef byA01 As String, ByVal byC01 As String, ByVal byC02 As String, ByVal byC03 As String, ByVal byC04 As String, ByVal byC08 As String, ByVal byC10 As String, ByVal byC11 As String, ByVal byC19 As String)
        Dim stringColumn As String
        Dim strSql As String
        If byA01.Trim <> "" Then
        Else
            If byA01.Trim = "" Then
                ' NumberMY draws the next A01 for TBB012 from byC01, which is the expense date
                ' when called from fun_Other_商品出庫新增.
                byA01 = NumberMY(DB, "TBB012", "A01", byC01)


                ' The 25 column names here must stay in the same order as the 25 values appended
                ' below, so adding or moving a column means editing both.
                stringColumn = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,"
                stringColumn = stringColumn & "C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,C23"
                strSql = " insert into TBB012 (" & stringColumn & ") values ("

                strSql = strSql & SqlInsert(byA01) & ","  'A01
                strSql = strSql & SqlInsert(PubstrSalon) & ","  'A02
                strSql = strSql & SqlInsert(byC01) & ","  'C01
                strSql = strSql & SqlInsert(byC02) & ","  'C02
                ' The True flag is passed for C03, C04, C17 and C18 and left off for every other
                ' column.
                strSql = strSql & SqlInsert(byC03, True) & ","    'C03
                strSql = strSql & SqlInsert(byC04, True) & ","   'C04
                strSql = strSql & SqlInsert("") & ","    '/*是否排除手工登帳作業*/ 
                strSql = strSql & SqlInsert("") & ","     '/*設備盤點單號*/
                strSql = strSql & SqlInsert("") & ","    '/*盤點迄月*/ 
                strSql = strSql & SqlInsert(byC08) & ","     '/*摘要說明*/ 
                strSql = strSql & SqlInsert("") & ","     '/*盤盈單號*/
                strSql = strSql & SqlInsert(byC10) & ","     '/*出貨原因*/
                strSql = strSql & SqlInsert(byC11) & ","    '/*出貨原因*/

                ' From here the values fill C12 to C23 in order: the creation time from Ctime,
                ' four blanks, two zeros, byC19, dayHms twice and PubLoginID twice.
                strSql = strSql & String.Format("{0},", SqlInsert(Ctime()))   '/*建檔時間*/
                strSql = strSql & String.Format("{0},", SqlInsert(""))   '/*異動單號*/
                strSql = strSql & String.Format("{0},", SqlInsert(""))   '/*異動單號*/
                strSql = strSql & String.Format("{0},", SqlInsert(""))   '/*異動單號*/ 
                strSql = strSql & String.Format("{0},", SqlInsert(""))   '/*異動單號*/ 
                strSql = strSql & String.Format("{0},", SqlInsert("0", True))   '/*異動單號*/ 
                strSql = strSql & String.Format("{0},", SqlInsert("0", True))
                strSql = strSql & String.Format("{0},", SqlInsert(byC19))
                strSql = strSql & String.Format("{0},", SqlInsert(dayHms))
                strSql = strSql & String.Format("{0},", SqlInsert(dayHms))
                strSql = strSql & String.Format("{0},", SqlInsert(PubLoginID))
                strSql = strSql & String.Format("{0})", SqlInsert(PubLoginID))


                ' Runs on the caller's command object, so any database error propagates out of
                ' this sub to the caller.
                DB.objCmd.CommandText = strSql
                DB.objCmd.ExecuteNonQuery()

            End If
        End If

    End Sub
    ''' <summary>
    ''' Appends one detail line to TBB013 under header byACNo for the current store, numbering it
    ''' after the highest existing A03.
    ''' </summary>
    Public Sub sub_OtherInData(ByRef DB As DALNOZASlogic.ClassDB, ByVal byACNo As String, ByVal byACCode As String, ByVal byACMSG As String, ByVal byACAmt As String, Optional ByVal le現金 As Boolean = False)
        Dim strSql As String
        Dim stringColumn As String
        Dim strA03 As String

        strSql = " select top 1 A03 from TBB013 where A01={0} and A02={1} order by A03 desc"

        strSql = String.Format(strSql, SqlInsert(byACNo), SqlInsert(PubstrSalon))

        Dim strMax号 As String = Fun_GetData(DB, strSql).Trim

        ' Example: if the top A03 is 3, strA03 becomes 4; a non-numeric result, such as a blank
        ' when the header has no lines yet, restarts numbering at 1.
        If IsNumeric(strMax号) = False Then
            strA03 = "1"
        Else
            strA03 = CStr(CDbl(strMax号) + 1)
        End If

        stringColumn = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09"

        strSql = " insert into TBB013 (" & stringColumn & ") values ("

        strSql = strSql & SqlInsert(byACNo) & ","  'A01
        strSql = strSql & SqlInsert(PubstrSalon) & ","  'A02
        strSql = strSql & SqlInsert(strA03, True) & ","  'A03
        strSql = strSql & SqlInsert(byACCode) & ","    'C01
        strSql = strSql & SqlInsert(byACMSG) & ","   'C02
        strSql = strSql & SqlInsert(byACAmt, True) & ","    'C03
        strSql = strSql & SqlInsert("") & ","     '/*應攤提折價*/
        ' C06 records Y only when le現金 is True, so leaving the optional argument out marks the
        ' line as non-cash.
        If le現金 = False Then '  就會 顯示 不是現金
            strSql = strSql & SqlInsert("N") & ","    '/*是否為現金*/ 
        Else
            strSql = strSql & SqlInsert("Y") & ","    '/*是否為現金*/ 
        End If


        strSql = strSql & SqlInsert("") & ","    '/*會計科目*/ 
        strSql = strSql & SqlInsert("") & ","     '/*傳票編號*/ 
        strSql = strSql & SqlInsert("") & ","    '/*傳票日期*/
        strSql = strSql & SqlInsert("") & ")"    '/*傳票日期*/
        DB.objCmd.CommandText = strSql
        DB.objCmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Recalculates the header totals through Bislogic and converts a False result into a raised
    ''' error carrying its message, so callers inside a Try see an exception rather than a flag.
    ''' </summary>
    Public Sub sub_OtherMatherUpSum(ByRef DB As DALNOZASlogic.ClassDB, ByVal byTB12_A01 As String)
        Dim leErrMag As String = ""
        Dim lobjClass As New DALNOZASlogic.Bislogic
        If lobjClass.fun_tbb012UpSum(DB, byTB12_A01, leErrMag) = False Then
            Err.Description = leErrMag
            Err.Raise(1)
        End If
    End Sub
    Public Function fun_DelTBB012(ByRef DB As DALNOZASlogic.ClassDB, ByVal by類型 As String, ByVal by單號 As String, ByVal by店號 As String, ByRef ErrMsg As String) As Boolean
        Dim lobjClass As New DALNOZASlogic.Bislogic
        ' ErrMsg is passed ByRef to fun_tbb012DEL, which lets its message reach the caller; the
        ' return value simply mirrors that call's result.
        If lobjClass.fun_tbb012DEL(DB, by類型, by單號, by店號, ErrMsg) = False Then
            Return False
        End If
        Return True
    End Function
    Public Function fun_Other_商品出庫新增(ByRef DB As DALNOZASlogic.ClassDB, ByVal by出庫單號 As String, ByVal by倉庫代號 As String, _
                                       ByVal by費用日期 As String, ByRef by費用單號 As String, _
                                       ByRef ErrMsg As String) As Boolean


        Dim strTBB012_A01 As String = "" '   費用 單號
        Try
            ' Both the stock-out number and the warehouse code are required; Err.Raise inside the
            ' Try jumps straight to the Catch.
            If by倉庫代號.Trim = "" Or by出庫單號.Trim = "" Then
                Err.Description = "參數送入錯誤。"
                Err.Raise(1)
            End If

            ' ChackDay returns an empty string for a valid date, and any other text counts as a
            ' failure.
            If ChackDay(by費用日期, "費用日期", True) <> "" Then
                Err.Description = "參數送入 費用日期錯誤!!"
                Err.Raise(1)
            End If
            ' 開始寫入 費用 單頭檔
            Call sub_OtherMather(DB, strTBB012_A01, by費用日期, "0", "0", "0", strUserName, PuTBB012領料, by出庫單號, by倉庫代號)
            ' strTBB012_A01 starts empty, so sub_OtherMather always creates a new header: C01 gets
            ' the expense date, C02 to C04 zero, C08 the user name, C10 PuTBB012領料, C11 the
            ' stock-out number and C19 the warehouse.
            by費用單號 = strTBB012_A01

        Catch ex As Exception
            ' Validation raises land here too; the caller gets False and the reason in ErrMsg.
            ErrMsg = Err.Description
            ' On failure by費用單號 keeps the value the caller passed in, even when a header number
            ' was already drawn.
            Return False

        End Try
        Return True
    End Function
End Module
