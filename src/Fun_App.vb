' Shared helpers for a WinForms application: copying files into a Temp folder under Apppath,
' creating folders beneath EINV_PATH, replacing one folder tree with another, opening a browser,
' downloading a URL to disk, and lenient numeric parsing. The ini helpers read, increment and
' write counters under the NOTICE section through ini_rw, and ini_ShowMsg uses them to show a
' message only a limited number of times. The grid helpers write derived sort or filter keys into
' columns the caller's DataTable must already have (o1, o2, num1), replace the ByRef table with a
' sorted copy, and usually rebind it to the DataGridView. grid_load_pic fills empty image cells
' from files under Apppath\Image.
Imports System.Data
Imports System.Data.SqlClient
Imports BRASANOR.Fun_Sql
Imports BRASANOR.Fun_Days
Imports BRASANOR.FunJson
Imports BRASANOR.My.Resources
Imports System.Net.Mail
Imports EZInvoice.CSendB2BCM
Imports EZTFenrinia.MySharpZip
Imports EZInvoice
Imports EZInvoice.B2BFileRW
Imports BRASANOR.Fun_FTP
Imports System.Collections.Generic
Imports System.IO

Partial Module Fun_App
    ''' <summary>
    ''' Root that E_PATH prefixes to its argument; it ends in a backslash, so callers pass a
    ''' relative subfolder with no leading separator.
    ''' </summary>
    Public EINV_PATH As String = "\\192.168.0.88\Volume_1\E-INVOICE\"
    ''' <summary>
    ''' Copies by來源檔 into Apppath\Temp with by抬頭 put before its file name, overwriting any earlier
    ''' copy and clearing the read-only flag. ref新檔 receives the new path, or "" when the source is
    ''' blank or missing; both of those cases still return True, so callers must test ref新檔 rather
    ''' than the result. Example: source C:\a\inv.xml with by抬頭 "X_" gives Apppath\Temp\X_inv.xml.
    ''' False comes only from an exception.
    ''' </summary>
    Public Function fun_FileCopy(ByVal by來源檔 As String, by抬頭 As String, ByRef ref新檔 As String) As Boolean
        Try
            Dim OneFileInfo As IO.FileInfo
            Dim filename1 As String
            Dim filename2 As String
            ' Cleared first so that every path that does not copy leaves an empty result.
            ref新檔 = ""
            If by來源檔.Trim <> "" Then

                If My.Computer.FileSystem.FileExists(by來源檔) Then
                    filename1 = System.IO.Path.GetFileName(by來源檔)
                    filename2 = Apppath & "\Temp\" & by抬頭.Trim & filename1.Trim
                    My.Computer.FileSystem.CopyFile(by來源檔, filename2, True)
                    OneFileInfo = My.Computer.FileSystem.GetFileInfo(filename2)
                    OneFileInfo.IsReadOnly = False
                    ref新檔 = filename2
                End If
            End If
            fun_FileCopy = True
        Catch ex As Exception
            fun_FileCopy = False
        End Try
    End Function
    ''' <summary>
    ''' Returns EINV_PATH joined to dpath and creates that folder when it is absent; CreateDirectory
    ''' builds every missing level, so nested relative paths work. Errors from an unreachable share
    ''' are not caught here.
    ''' </summary>
    Public Function E_PATH(ByVal dpath As String) As String
        Dim retstr As String = ""
        retstr = EINV_PATH & dpath
        If My.Computer.FileSystem.DirectoryExists(retstr) Then

        Else
            My.Computer.FileSystem.CreateDirectory(retstr)
        End If
        E_PATH = retstr
    End Function
    ''' <summary>
    ''' ArrayData holds the stored status code and ArrayName its caption, and the two are passed in
    ''' parallel to ComboListsNotDB. Entry 0 has an empty code. Both arrays are bounded at 15, which
    ''' gives 16 slots, so a new entry means enlarging both.
    ''' </summary>
    Public Sub set_invoice_com(ByRef com1 As ComboBox)
        Dim ArrayData(15) As String
        Dim ArrayName(15) As String
        ArrayData(0) = "" : ArrayName(0) = "不區分"
        ArrayData(1) = "2" : ArrayName(1) = "(2)初步審理中"
        ArrayData(2) = "2.5" : ArrayName(2) = "(2.5)請用戶申請數位憑證"
        ArrayData(3) = "3" : ArrayName(3) = "(3)申請數位憑證(非IC卡)"
        ArrayData(4) = "4" : ArrayName(4) = "(4)電子發票使用申請表送件"
        ArrayData(5) = "4.5" : ArrayName(5) = "(4.5)Turnkey已核定，通知用戶註冊太平台"
        ArrayData(6) = "5" : ArrayName(6) = "(5)登錄大平台"
        ArrayData(7) = "5.2" : ArrayName(7) = "(5.2)測試字軌取號"
        ArrayData(8) = "5.3" : ArrayName(8) = "(5.3)AESKey"
        ArrayData(9) = "5.4" : ArrayName(9) = "(5.4)註冊EzTooL電子發票平台"
        ArrayData(10) = "5.5" : ArrayName(10) = "(5.5)列印發票樣章"
        ArrayData(11) = "5.6" : ArrayName(11) = "(5.6)解密發票樣章"
        ArrayData(12) = "5.7" : ArrayName(12) = "(5.7)發票列印自我檢測"
        ArrayData(13) = "5.8" : ArrayName(13) = "(5.8)請用戶將文件列印送件"
        ArrayData(14) = "6" : ArrayName(14) = "(6)寄送文件,申請正式字軌"
        ArrayData(15) = "7" : ArrayName(15) = "(7)登錄正式大平台"
        ComboListsNotDB(com1, ArrayData, ArrayName)
    End Sub
    ''' <summary>
    ''' Copies o_dir into d_dir with overwrite. When d_dir exists and has files at its top level,
    ''' those files and the files one level down are set to Normal attributes, because read-only
    ''' files would make Directory.Delete fail; the tree is then deleted and recreated empty. When
    ''' d_dir holds only subfolders, nothing is deleted and CopyDirectory merges over the existing
    ''' contents.
    ''' </summary>
    Public Function copy_dir(ByVal o_dir As String, ByVal d_dir As String, ByRef msgx As String) As Boolean
        Dim rtn As Boolean = False
        Try
            If IO.Directory.Exists(d_dir) Then
                Dim folder_files As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(d_dir)
                If folder_files.Count <> 0 Then
                    For Each onefile In My.Computer.FileSystem.GetFiles(d_dir)
                        Dim fi1 As New System.IO.FileInfo(onefile)
                        fi1.Attributes = FileAttributes.Normal
                    Next
                    Dim QryFiles = New List(Of System.IO.FileInfo)
                    Dim DirInfo = New System.IO.DirectoryInfo(d_dir)
                    QryFiles.AddRange(DirInfo.GetFiles)
                    Dim oDir() As System.IO.DirectoryInfo = DirInfo.GetDirectories
                    For m As Integer = 0 To oDir.Length - 1
                        For Each onefile In My.Computer.FileSystem.GetFiles(oDir(m).FullName)
                            Dim fi1 As New System.IO.FileInfo(onefile)
                            fi1.Attributes = FileAttributes.Normal
                        Next
                    Next
                    '刪除資料
                    IO.Directory.Delete(d_dir, True)
                    IO.Directory.CreateDirectory(d_dir)
                End If
            End If

            My.Computer.FileSystem.CopyDirectory(o_dir, d_dir, True)
        Catch ex As Exception
            ' Err.Description carries the message of the caught exception; the caller reads it
            ' only when the result is False.
            msgx = Err.Description
            copy_dir = False
            Exit Function
        End Try
        copy_dir = True
    End Function
    ''' <summary>
    ''' Tries Chrome first, or Internet Explorer when IE1 is True, and falls back to the other
    ''' browser when Process.Start throws, for example when the executable cannot be found. Returns
    ''' True as soon as either start succeeds and False only when both fail.
    ''' </summary>
    Public Function GetWeb(ByVal url As String, Optional ByVal IE1 As Boolean = False) As Boolean
        Dim firstBrowser As String = ""
        Dim secondBrowser As String = ""
        If IE1 Then
            firstBrowser = "Iexplore.exe"
            secondBrowser = "chrome.exe"
        Else
            firstBrowser = "chrome.exe"
            secondBrowser = "Iexplore.exe"
        End If

        Dim firstStarted As Boolean = False
        Try
            Process.Start(firstBrowser, url)
            firstStarted = True
            Return True
        Catch ex As Exception
            firstStarted = False
        End Try
        If firstStarted = False Then
            Try
                Process.Start(secondBrowser, url)
                Return True
            Catch ex As Exception
                firstStarted = True
                Return False
            End Try
        Else
            Return firstStarted
        End If

    End Function
    ''' <summary>
    ''' Saves http1 to dir1\filename1, overwriting any existing file. Any WebClient error, including
    ''' a dir1 that does not exist, gives False, and the client is disposed either way.
    ''' </summary>
    Public Function get_webdata(ByVal http1 As String, ByVal dir1 As String, ByVal filename1 As String) As Boolean
        Dim M_WebClient As New System.Net.WebClient
        '要下載的Html檔案，參數：html檔案路徑，html檔案所在的資料夾，使用檔名
        Dim TargetFile As String = dir1 & "\" & filename1
        Try
            M_WebClient.DownloadFile(http1, TargetFile)
            Return True
        Catch ex As Exception
            Return False
        Finally
            M_WebClient.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' 可將含千分位逗號之金額轉成Decimal
    ''' </summary>
    Public Function DEC_X(INSER) As Decimal
        Try
            ' Appending "" turns Nothing into an empty string and any other value into its text,
            ' so Trim can run. IsNumeric accepts thousands separators: "1,234.5" gives 1234.5,
            ' while "" or "abc" give 0. Any conversion error also gives 0.
            INSER &= ""
            If IsNumeric(INSER.Trim) Then
                Return CDec(INSER.Trim)
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' 可將含千分位逗號之金額轉成Double
    ''' </summary>
    Public Function CDBL_X(INSER) As Double
        Try
            ' Same coercion as DEC_X. Non-numeric text and conversion errors both give 0.
            INSER &= ""
            If IsNumeric(INSER.Trim) Then
                Return CDbl(INSER.Trim)
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Stricter than IsNumeric: it also rejects text whose byte count in the system default
    ''' encoding differs from its character count. This catches full-width digits that IsNumeric
    ''' alone would accept. The byte count is taken on the untrimmed text.
    ''' </summary>
    Public Function IsNumeric_X(INSER) As Boolean
        Try
            INSER &= ""
            If IsNumeric(INSER.Trim) Then
                If Text.Encoding.Default.GetByteCount(INSER) <> Len(INSER) Then
                    '位元組數與字數不同，代表含全形字元，不為數字
                    IsNumeric_X = False
                    Exit Function
                Else
                    IsNumeric_X = True
                    Exit Function
                End If
            Else
                IsNumeric_X = False
                Exit Function
            End If
        Catch ex As Exception
            IsNumeric_X = False
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Reads NOTICE\msgid and treats an empty value as 0. now_times keeps its incoming value when
    ''' ini_rw reports failure. Stored text that is not numeric throws from the implicit conversion
    ''' to Integer.
    ''' </summary>
    Public Sub ini_read(ByVal msgid As String, ByRef now_times As Integer)
        Dim rn_times As Integer = 0
        Dim sn1 As String
        sn1 = "0"
        If ini_rw("NOTICE", msgid, sn1, False) Then
            If sn1 = "" Then
                sn1 = "0"
            End If
            rn_times = sn1
            now_times = rn_times
        End If
    End Sub
    ''' <summary>
    ''' String overload: returns the raw stored text, leaving now_times unchanged when the read
    ''' fails.
    ''' </summary>
    Public Sub ini_read(ByVal msgid As String, ByRef now_times As String)
        Dim sn1 As String
        sn1 = ""
        If ini_rw("NOTICE", msgid, sn1, False) Then
            now_times = sn1
        End If
    End Sub
    Public Sub ini_write(ByVal msgid As String, ByVal now_times As String)
        ' The success flag returned by ini_rw is ignored.
        If ini_rw("NOTICE", msgid, now_times, True) Then
        End If
    End Sub
    ''' <summary>
    ''' Hands the stored counter to the caller through now_times, then writes counter + 1 back, so
    ''' each call records one use. When the read fails, the count starts at 0 and 1 is written,
    ''' while now_times keeps its incoming value.
    ''' </summary>
    Public Sub ini_inout(ByVal msgid As String, ByRef now_times As Integer)
        Dim rn_times As Integer = 0
        Dim sn1 As String
        sn1 = "0"
        If ini_rw("NOTICE", msgid, sn1, False) Then
            If sn1 = "" Then
                sn1 = "0"
            End If
            rn_times = sn1
            now_times = rn_times
        End If
        rn_times = rn_times + 1
        If ini_rw("NOTICE", msgid, rn_times.ToString, True) Then
        End If
    End Sub
    ''' <summary>
    ''' 參數1. 紀錄檔key名稱
    ''' 參數2. 訊息說明
    ''' 參數3. 次數
    ''' 參數4. 顯示次數還有幾次
    ''' </summary>
    Public Sub ini_ShowMsg(ByVal msgid As String, ByVal msgmemo As String, ByVal times As Integer, Optional ByVal show_times As Boolean = True)
        Dim rn_times As Integer = 0
        Dim sn1 As String
        sn1 = "0"
        If ini_rw("NOTICE", msgid, sn1, False) Then
            If sn1 = "" Then
                sn1 = "0"
            End If
            rn_times = sn1
        End If
        Dim msginfo1 As String
        ' Example: times 3 with a stored 1. The counter becomes 2 and is saved before the box
        ' appears, and the note reports 1 more showing. Once the stored count reaches times,
        ' nothing is shown.
        If rn_times < times Then
            rn_times = rn_times + 1
            If ini_rw("NOTICE", msgid, rn_times.ToString, True) Then
            End If
            msginfo1 = ""
            If show_times Then
                msginfo1 = strNewLine2 & "PS.此訊息還會再提示 " & (times - rn_times).ToString & " 次"
            Else
                msginfo1 = ""
            End If
            MsgBox_fw(msgmemo & msginfo1, MsgBoxStyle.OkOnly, "")
        End If
    End Sub
    ''' <summary>
    ''' Builds lower-case sort keys: o1 from A01 and o2 from C01. When s1 is non-blank, "-" or "_"
    ''' followed by s1 is replaced with AddZero(s2, 10), so codes sharing a prefix sort by that
    ''' value. When both separators occur, the "_" result overwrites the "-" one. When a code
    ''' contains neither separator, its key is not written for that row. PuC137 = "B" sorts by o1;
    ''' any other value sorts by o2.
    ''' </summary>
    Public Sub pro_data_shot(ByRef tb1 As DataTable, ByRef dg1 As DataGridView)
        'tb1 本地端table,dg1本地端datagridview
        Dim iR As Integer = 0
        For iR = 0 To tb1.Rows.Count - 1
            If tb1.Rows(iR).Item("s1").ToString.Trim = "" Then
                tb1.Rows(iR)("o1") = tb1.Rows(iR)("A01").ToString.ToLower
                tb1.Rows(iR)("o2") = tb1.Rows(iR)("C01").ToString.ToLower
            Else
                If InStr_fw(tb1.Rows(iR)("A01").ToString, "-") <> 0 Then
                    tb1.Rows(iR)("o1") = tb1.Rows(iR)("A01").ToString.ToLower.Replace("-" + tb1.Rows(iR)("s1").ToString.ToLower, AddZero(tb1.Rows(iR)("s2").ToString, 10))
                End If
                If InStr_fw(tb1.Rows(iR)("A01").ToString, "_") <> 0 Then
                    tb1.Rows(iR)("o1") = tb1.Rows(iR)("A01").ToString.ToLower.Replace("_" + tb1.Rows(iR)("s1").ToString.ToLower, AddZero(tb1.Rows(iR)("s2").ToString, 10))
                End If
                If InStr_fw(tb1.Rows(iR)("C01").ToString, "-") <> 0 Then
                    tb1.Rows(iR)("o2") = tb1.Rows(iR)("C01").ToString.ToLower.Replace("-" + tb1.Rows(iR)("s1").ToString.ToLower, AddZero(tb1.Rows(iR)("s2").ToString, 10))
                End If
                If InStr_fw(tb1.Rows(iR)("C01").ToString, "_") <> 0 Then
                    tb1.Rows(iR)("o2") = tb1.Rows(iR)("C01").ToString.ToLower.Replace("_" + tb1.Rows(iR)("s1").ToString.ToLower, AddZero(tb1.Rows(iR)("s2").ToString, 10))
                End If
            End If
        Next
        If PuC137 = "B" Then
            tb1.DefaultView.Sort = "o1"
        Else
            tb1.DefaultView.Sort = "o2"
        End If
        ' ToTable copies the rows in view order into a new table, and the ByRef parameter now
        ' points to it. The A01 primary key that follows throws if A01 has duplicates or nulls.
        tb1 = tb1.DefaultView.ToTable.Copy

        tb1.PrimaryKey = New DataColumn() {tb1.Columns("A01")}
        dg1.DataSource = tb1
        dg1.Refresh()
    End Sub
    ''' <summary>
    ''' 將datagridview 自動設定為數字格式
    ''' </summary>
    Public Sub grid_format_number(ByRef gv As DataGridView, ByVal number1 As String, ByVal number1_int As Boolean, Optional ByVal format_Alignment As Boolean = False)
        ' number1 is a comma list of column indexes when number1_int is True and of column names
        ' otherwise; for example, "2,5" formats columns 2 and 5 with PubNumericGrid. An empty list
        ' does nothing.
        Dim numbercol() As String = Split(number1, ",")
        If number1 = "" Then
            Exit Sub
        End If
        For i2 As Integer = 0 To UBound(numbercol)
            If number1_int Then
                gv.Columns(CInt(numbercol(i2))).DefaultCellStyle.Format = PubNumericGrid
                If format_Alignment Then
                    gv.Columns(CInt(numbercol(i2))).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            Else
                gv.Columns(numbercol(i2)).DefaultCellStyle.Format = PubNumericGrid
                If format_Alignment Then
                    gv.Columns(numbercol(i2)).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills only cells in column ColImage that hold DBNull, Nothing or a zero-length byte array;
    ''' any other value is kept. firstload above 1 limits the work to that many leading rows, while
    ''' 0 or 1 covers every row. Grid row i is paired with tb1 row i, so the grid must show the
    ''' table in the same order.
    ''' </summary>
    Public Sub grid_load_pic(ByRef dg1 As DataGridView, ByRef tb1 As DataTable, ByRef ColImage As Integer, ByVal firstload As Integer, Optional ByVal f_name As String = "A01")
        Dim i As Integer
        For i = 0 To dg1.Rows.Count - 1
            If firstload > 1 Then
                If i >= firstload Then
                    Exit Sub
                End If

            End If
            If IsDBNull(dg1.Rows(i).Cells(ColImage).Value) Then
                grid_load_pic2(dg1, tb1, ColImage, i, f_name)
            ElseIf IsNothing(dg1.Rows(i).Cells(ColImage).Value) Then
                grid_load_pic2(dg1, tb1, ColImage, i, f_name)
            Else
                If dg1.Rows(i).Cells(ColImage).Value.GetType.ToString = "System.Byte[]" Then
                    If CType(dg1.Rows(i).Cells(ColImage).Value, Byte()).Length = 0 Then
                        grid_load_pic2(dg1, tb1, ColImage, i, f_name)
                    End If
                Else

                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads Apppath\Image\Item followed by the f_name value of the row. The bytes are read fully
    ''' and wrapped in a MemoryStream, so the Image does not keep the file open. A missing file
    ''' gives NotImages, detached rows are skipped, and errors are swallowed so one bad image does
    ''' not stop the loop.
    ''' </summary>
    Private Sub grid_load_pic2(ByRef dg1 As DataGridView, ByRef tb1 As DataTable, ByRef ColImage As Integer, ByRef ii As Integer, ByVal f_name As String)
        Try
            If tb1.Rows(ii).RowState = DataRowState.Detached Then
                Exit Sub
            End If
            Dim pic_path As Object = Apppath & "\Image\Item" & tb1.Rows(ii).Item(f_name)
            If My.Computer.FileSystem.FileExists(pic_path) Then
                Dim ba1 As Byte() = My.Computer.FileSystem.ReadAllBytes(pic_path)
                Dim ms1 As New IO.MemoryStream(ba1)
                dg1.Rows(ii).Cells(ColImage).Value = Image.FromStream(ms1)
            Else
                dg1.Rows(ii).Cells(ColImage).Value = NotImages
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' bt1 第n欄大於等於bt1,bt2=第n欄小於等於bt2
    ''' </summary>
    Public Sub pro_find_data(ByRef tb1 As DataTable, ByVal colname As String, ByVal bt1 As String, ByVal bt2 As String, ByRef dg1 As DataGridView)
        '判斷BT1->商品代碼可含數字
        Dim i As Integer = 0
        ' Both bounds must be numeric; otherwise the table is left untouched. Each row's num1
        ' comes from the chosen column: A01, C01 and Qty go through str_findnum, C09 is read
        ' directly, and any other colname leaves num1 as it was. A row with no number in its text
        ' gets 0.
        If IsNumeric(bt1) And IsNumeric(bt2) Then
        Else
            Exit Sub
        End If
        For i = 0 To tb1.Rows.Count - 1
            Select Case colname
                Case "A01"
                    tb1.Rows(i).Item("num1") = CDBL_X(str_findnum(tb1.Rows(i).Item("A01").ToString, "A01"))
                Case "C01"
                    tb1.Rows(i).Item("num1") = CDBL_X(str_findnum(tb1.Rows(i).Item("C01").ToString, "C01"))
                Case "C09"
                    tb1.Rows(i).Item("num1") = CDBL_X(tb1.Rows(i).Item("C09"))
                Case "Qty"
                    tb1.Rows(i).Item("num1") = CDBL_X(str_findnum(tb1.Rows(i).Item("Qty").ToString, "Qty"))
                Case Else

            End Select
        Next
        '以數字過濾資料
        tb1.DefaultView.RowFilter = "num1 >= " & Str(CDbl(bt1)) & " and num1 <=" & Str(CDbl(bt2))
        tb1.DefaultView.Sort = "num1"
        tb1 = tb1.DefaultView.ToTable.Copy
        tb1.PrimaryKey = New DataColumn() {tb1.Columns("A01")}
        dg1.DataSource = tb1
        dg1.Refresh()

    End Sub
    ''' <summary>
    ''' bt1 第n欄大於等於bt1,bt2=第n欄小於等於bt2
    ''' </summary>
    Public Sub pro_find_data(ByRef tb1 As DataTable, ByVal colname As String, ByVal bt1 As String, ByVal bt2 As String)
        '判斷BT1->商品代碼可含數字
        Dim i As Integer = 0
        If IsNumeric(bt1) And IsNumeric(bt2) Then
        Else
            Exit Sub
        End If
        For i = 0 To tb1.Rows.Count - 1
            Select Case colname
                Case "A01"
                    tb1.Rows(i).Item("num1") = CDBL_X(str_findnum(tb1.Rows(i).Item("商品代碼").ToString, "A01"))
                Case "C01"
                    tb1.Rows(i).Item("num1") = CDBL_X(str_findnum(tb1.Rows(i).Item("商品名稱").ToString, "C01"))
                Case "C09"
                    tb1.Rows(i).Item("num1") = CDBL_X(tb1.Rows(i).Item("售價"))
                Case Else

            End Select
        Next
        '以數字過濾資料
        tb1.DefaultView.RowFilter = "num1 >= " & Str(CDbl(bt1)) & " and num1 <=" & Str(CDbl(bt2))
        tb1.DefaultView.Sort = "num1"
        tb1 = tb1.DefaultView.ToTable.Copy
    End Sub
    ''' <summary>
    ''' Scans from the last character backwards and collects the rightmost run of accepted
    ''' characters, stopping at the first rejected character after the run has begun. Qty accepts
    ''' digits, "." and "-"; C01 and C09 accept digits and "."; any other colname accepts digits
    ''' only. Example: "ABC-12X" under A01 skips X, collects 2 and 1, stops at "-", and gives "12";
    ''' under Qty, "a-3.5" gives "-3.5". An empty input skips the loop.
    ''' </summary>
    Private Function str_findnum(ByVal ostr As String, ByVal colname As String) As String
        Dim msg_cs() As Char = ostr.ToCharArray
        Dim iX As Integer = 0
        Dim rtn_str As String = ""
        Dim isdata As Boolean = False
        For iX = UBound(msg_cs) To 0 Step -1
            Select Case colname
                Case "Qty"
                    If IsNumeric(msg_cs(iX)) Or msg_cs(iX) = "." Or msg_cs(iX) = "-" Then
                        rtn_str = msg_cs(iX).ToString & rtn_str
                        isdata = True
                    ElseIf isdata = True Then
                        Exit For
                    End If
                Case "C01", "C09"
                    If IsNumeric(msg_cs(iX)) Or msg_cs(iX) = "." Then
                        rtn_str = msg_cs(iX).ToString & rtn_str
                        isdata = True
                    ElseIf isdata = True Then
                        Exit For
                    End If
                Case Else

                    If IsNumeric(msg_cs(iX)) Then
                        rtn_str = msg_cs(iX).ToString & rtn_str
                        isdata = True
                    ElseIf isdata = True Then
                        Exit For
                    End If
            End Select

        Next
        ' A run such as "1.2.3" is not numeric and gives "", which CDBL_X later turns into 0.
        If IsNumeric(rtn_str) Then
            Return rtn_str
        Else
            Return ""
        End If

    End Function
End Module
