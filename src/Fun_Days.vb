Imports System.Globalization
Imports System.Drawing.Text
''' <summary>
''' Session state of the host ERP (connection, company account, login) and the small helpers
''' every screen of the module shares: dates, texts, messages, fonts and database reads.
''' </summary>
Public Module Fun_Days
    Private ReadOnly pubColors As New Pub

    '登入與連線
    Public AdoConn1 As ClassDB
    Public PubDBType As String = ""
    Public PubMSCompUser As String = ""
    Public PubLoginID As String = ""
    Public titletype As Boolean = False
    Public Cdays As String = FormatDay(Now, "yyyy/MM/dd")
    Public Apppath As String = System.Windows.Forms.Application.StartupPath
    Public pubhttpMain As String = ""
    Public PuC153 As String = ""
    Public PubstrSalon As String = ""
    Public strUserName As String = ""
    Public PubMS_SysKEY As String = ""
    Public PubImageSize As Integer = 102400
    Public Pub鎖定員工碼 As String = ""
    Public pubPreEmp As String = ""
    Public Pub不鎖定員工 As Boolean = False

    '系統設定(TBA001),由 fun_Binv.fun_LoadOption 載入
    Public PuStoreName As String = "", PuStorePhone As String = "", PuStoreMail As String = "", PuStoreZip As String = ""
    Public PuStoreAddess As String = "", PuStoreUser As String = "", puStorePrSaDef As String = "", puStoreSaleType As String = ""
    Public PuC10 As String = "", PuC11 As String = "", PuC13 As String = "", PuC14 As String = "", PuC15 As String = ""
    Public PuC16 As String = "", PuC17 As String = "", PuC18 As String = "", PuC19 As String = "", PuC20 As String = ""
    Public PuC21 As String = "", PuC22 As String = "", PuC23 As String = "", PuC24 As String = "", PuC25 As String = ""
    Public PuC26 As String = "", PuC27 As String = "", PuC28 As String = "", PuC29 As String = "", PuC30 As String = ""
    Public PuC31 As String = "", PuC32 As String = "", PuC33 As String = "", PuC34 As String = "", PuC35 As String = ""
    Public PuC36 As String = "", PuC37 As String = "", PuC38 As String = "", PuC39 As String = "", PuC40 As String = ""
    Public PuC41 As String = "", PuC42 As String = "", PuC43 As String = "", PuC44 As String = "", PuC45 As String = ""
    Public PuC52 As String = "", PuC101 As String = "", PuC105 As String = "", PuC109 As String = "", PuC110 As String = ""
    Public PuC113 As String = "", PuC122 As String = "", PuC123 As String = "", PuC137 As String = "", PuC138 As String = ""
    Public PuC140 As String = "", PuC703 As String = "", PuC704 As String = "", PuC708 As String = "", PuC730 As String = ""
    Public PuC732 As String = "", PuC771 As String = ""
    Public PuC748 As Integer = 0
    Public intRound As Integer = 0
    Public PubCodeFlag As Boolean = False
    Public PubItemImageShow As Boolean = False
    Public Pub_USE_XYZ012 As Boolean = False
    Public Pub_USE_XYZ013 As Boolean = False
    Public XYZ012_SHOWMSG As Boolean = False
    Public XYZ013_SHOWMSG As Boolean = False
    Public Pub_compro_use As Boolean = False

    '單據類別與付款方式代號
    Public PuTBB012訂單 As String = "訂單"
    Public PuTBB012領料 As String = "領料"
    Public PuCodeAc2005 As String = "2005"
    Public Pub_訂金 As String = "訂金"
    Public PubAR儲值抵扣 As String = "99998"
    Public PubAR多種支付 As String = "99999"
    Public pub_報價單Type As String = "報價單"
    Public pub_訂單Type As String = "訂單"

    '明細備註標記,以 InStr_fw 找回
    Public pub_手動折扣 As String = "手動折扣"
    Public pub_贈品 As String = "贈品"
    Public pub_加購品 As String = "加購品"
    Public pub_配對折扣 As String = "搭配銷售"
    Public pub_持卡 As String = "持卡"
    Public pub_價別 As String = "價別"
    Public pub_缺 As String = "(缺)"
    Public pub_缺def As String = "(缺貨)"

    '顏色與格式
    Public LockColor As Color = pubColors.lockcolor1
    Public UnLockColor As Color = pubColors.unlockcolor1
    Public SelectColor As Color = pubColors.selectcolor1
    Public strNewLine As String = pubColors.newline
    Public strNewLine2 As String = pubColors.newline & pubColors.newline
    Public vbCrLf2 As String = vbCrLf & vbCrLf
    Public PubNumericGrid As String = "#,##0.##"

    ''' <summary>
    ''' Like VB's Trim, and Nothing or DBNull gives "": every unqualified Trim of the module binds here.
    ''' </summary>
    Public Function Trim(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return Strings.Trim(CStr(value))
    End Function

    ''' <summary>
    ''' Formats with the invariant culture, so "/" and ":" stay literal whatever the Windows culture.
    ''' </summary>
    Public Function FormatDay(ByVal dDate As Date, ByVal strFormat As String) As String
        Return dDate.ToString(strFormat, CultureInfo.InvariantCulture)
    End Function

    Public Function MsgBox_fw(ByVal prompt As String, Optional ByVal buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal title As String = "") As MsgBoxResult
        If title = "" Then Return MsgBox(fw(prompt), buttons)
        Return MsgBox(fw(prompt), buttons, fw(title))
    End Function

    ''' <summary>
    ''' Shows the error text the caller raised (Err.Description, else the exception's message);
    ''' the caller decides afterwards whether the form closes.
    ''' </summary>
    Public Sub ShowMsg(ByVal frm As Form, ByVal ex As Exception, ByVal rErr As ErrObject, ByVal strMsg As String, ByVal leFlag As Boolean)
        Dim text As String = rErr.Description
        If text = "" Then text = ex.Message
        If strMsg <> "" Then text = strMsg & strNewLine & text
        MsgBox(fw(text), MsgBoxStyle.OkOnly, frm.Text)
    End Sub

    ''' <summary>
    ''' Switches the font family of the control and everything inside it, keeping sizes and styles;
    ''' nothing changes when the font is not installed.
    ''' </summary>
    Public Sub ms_ttf(ByVal ctl As Control, ByVal strFontName As String)
        Using fonts As New InstalledFontCollection
            If Not fonts.Families.Any(Function(f) f.Name = strFontName) Then Exit Sub
        End Using
        ctl.Font = New Font(strFontName, ctl.Font.Size, ctl.Font.Style, ctl.Font.Unit)
        For Each child As Control In ctl.Controls
            ms_ttf(child, strFontName)
        Next
    End Sub

    ''' <summary>
    ''' The first column of the first row as text; "" when there is no row, the value is DBNull or the query fails.
    ''' </summary>
    Public Function Fun_GetData(ByRef DB As ClassDB, ByVal strSql As String) As String
        Dim dt As New DataTable
        If Not Fun_GetData(DB, strSql, dt) OrElse dt.Rows.Count = 0 Then Return ""
        Return dt.Rows(0)(0) & ""
    End Function

    ''' <summary>
    ''' Fills rTable on the caller's command, so it runs inside the caller's transaction.
    ''' </summary>
    Public Function Fun_GetData(ByRef DB As ClassDB, ByVal strSql As String, ByRef rTable As DataTable) As Boolean
        Try
            DB.objCmd.CommandText = strSql
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(rTable)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A complete SQL literal: quoted text with quotes doubled, or with leNumeric a bare number (blank
    ''' or not numeric gives 0).
    ''' </summary>
    Public Function SqlInsert(ByVal value As Object, Optional ByVal leNumeric As Boolean = False) As String
        If leNumeric Then
            If Not IsNumeric(Trim(value)) Then Return "0"
            Return CDec(Trim(value)).ToString(CultureInfo.InvariantCulture)
        End If
        Return "'" & (value & "").Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' InStr with the marker passed through fw(); an empty marker is never found.
    ''' </summary>
    Public Function InStr_fw(ByVal str1 As Object, ByVal str2 As Object) As Integer
        If (str2 & "") = "" Then Return 0
        Return InStr(str1 & "", fw(str2 & ""))
    End Function

    ''' <summary>
    ''' A number for notes: at most four decimals, thousands separated, no trailing zeros.
    ''' </summary>
    Public Function FormatRound(ByVal value As Object, ByVal leFlag As Boolean) As String
        If Not IsNumeric(value & "") Then Return "0"
        Return CDec(value & "").ToString("#,##0.####")
    End Function

    ''' <summary>
    ''' Rounds half away from zero (四捨五入), unlike Math.Round.
    ''' </summary>
    Public Function RoundS(ByVal value As Object, ByVal intDigits As Integer) As Double
        If Not IsNumeric(value & "") Then Return 0
        Return CDbl(Math.Round(CDec(value), intDigits, MidpointRounding.AwayFromZero))
    End Function

    Public Function AddZero(ByVal value As Object, ByVal intLen As Integer) As String
        Return (value & "").PadLeft(intLen, "0"c)
    End Function

    Public Function CLEN(ByVal value As Object) As Integer
        Return TxtLen(value & "")
    End Function

    ''' <summary>
    ''' Runs on the caller's command, inside its transaction. With leRaise an error is thrown on.
    ''' </summary>
    Public Function Exec_Sql(ByRef DB As ClassDB, ByVal strSql As String, Optional ByRef rCount As Integer = 0, Optional ByVal leRaise As Boolean = True, Optional ByRef rMsg As String = "") As Boolean
        Try
            DB.objCmd.CommandText = strSql
            rCount = DB.objCmd.ExecuteNonQuery()
            rMsg = ""
            Return True
        Catch ex As Exception
            rMsg = ex.Message
            If leRaise Then Throw
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Access runs one statement a call, so there the batch runs line by line.
    ''' </summary>
    Public Function Exec_SqlMSAC(ByRef DB As ClassDB, ByVal sqlBuffer As System.Text.StringBuilder) As Boolean
        If PubDBType <> "ACCESS" Then Return Exec_Sql(DB, sqlBuffer.ToString)
        For Each line As String In sqlBuffer.ToString.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If line.Trim <> "" Then Exec_Sql(DB, line)
        Next
        Return True
    End Function

    ''' <summary>
    ''' The next key of the day of strDate: yyyyMMdd and a four-digit serial, one past the largest key
    ''' of that day in the table.
    ''' </summary>
    Public Function NumberMY(ByRef DB As ClassDB, ByVal strTable As String, ByVal strKeyCol As String, ByVal strDate As String) As String
        Dim prefix As String = FormatDay(CDate(strDate), "yyyyMMdd")
        DB.objCmd.CommandText = String.Format("select max({1}) from {0} where {1} like ?", strTable, strKeyCol)
        DB.objCmd.Parameters.Clear()
        DB.objCmd.Parameters.AddWithValue("@key", prefix & "%")
        Dim last As String = DB.objCmd.ExecuteScalar() & ""
        DB.objCmd.Parameters.Clear()
        Return prefix & Format(Val(Mid(last, prefix.Length + 1)) + 1, "0000")
    End Function

    Public Function NumberMYDSP(ByRef DB As ClassDB, ByVal strTable As String, ByVal strKeyCol As String, ByVal strDate As String) As String
        Return NumberMY(DB, strTable, strKeyCol, strDate)
    End Function

    ''' <summary>
    ''' A SQL Server binary literal of the first count bytes.
    ''' </summary>
    Public Function ByteArrayToHexString(ByVal bytes() As Byte, ByVal count As Integer) As String
        Return "0x" & BitConverter.ToString(bytes, 0, count).Replace("-", "")
    End Function

    Public Function Ctime() As String
        Return FormatDay(Now, "HH:mm:ss")
    End Function

    ''' <summary>
    ''' Now as "yyyy/MM/dd HH:mm:ss", the created and changed stamps of a header.
    ''' </summary>
    Public ReadOnly Property dayHms As String
        Get
            Return get_dayHms()
        End Get
    End Property

    ''' <summary>
    ''' Now as fixed-width digits, so text order is entry order.
    ''' </summary>
    Public Function ctime4(ByVal intOffset As Integer) As String
        Return FormatDay(Now.AddMilliseconds(intOffset), "yyyyMMddHHmmssfff")
    End Function

    ''' <summary>
    ''' Fills the combo from the query's cNo (value) and cText (text) columns on AdoConn1.
    ''' </summary>
    Public Sub ComboLists(ByVal objCombo As ComboBox, ByVal strSql As String, Optional ByVal strFirst As String = "", Optional ByVal obj4 As Object = Nothing, Optional ByVal obj5 As Object = Nothing)
        Dim dt As New DataTable
        Fun_GetData(AdoConn1, strSql, dt)
        objCombo.DataSource = dt
        objCombo.ValueMember = "cNo"
        objCombo.DisplayMember = "cText"
    End Sub

    Private Function ListTable(ByVal aValue() As String, ByVal aText() As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("cNo")
        dt.Columns.Add("cText")
        For i As Integer = 0 To UBound(aValue)
            dt.Rows.Add(aValue(i), aText(i))
        Next
        Return dt
    End Function

    Public Sub ComboListsNotDB(ByVal objCombo As ComboBox, ByVal aValue() As String, ByVal aText() As String)
        objCombo.DataSource = ListTable(aValue, aText)
        objCombo.ValueMember = "cNo"
        objCombo.DisplayMember = "cText"
    End Sub

    Public Sub ComboListsNotDB(ByVal objColumn As DataGridViewComboBoxColumn, ByVal aValue() As String, ByVal aText() As String)
        objColumn.DataSource = ListTable(aValue, aText)
        objColumn.ValueMember = "cNo"
        objColumn.DisplayMember = "cText"
    End Sub

    ''' <summary>
    ''' Reads (leWrite False) or writes a key of the program's INI file, BRASANOR.ini in Apppath.
    ''' A missing key leaves strValue unchanged and returns False.
    ''' </summary>
    Public Function ini_rw(ByVal strSection As String, ByVal strKey As String, ByRef strValue As String, ByVal leWrite As Boolean) As Boolean
        Dim file As String = IO.Path.Combine(Apppath, "BRASANOR.ini")
        Dim lines As New List(Of String)
        If IO.File.Exists(file) Then lines.AddRange(IO.File.ReadAllLines(file))
        Dim section As Integer = lines.FindIndex(Function(l) l.Trim.Equals("[" & strSection & "]", StringComparison.OrdinalIgnoreCase))
        Dim line As Integer = -1
        If section >= 0 Then
            For i As Integer = section + 1 To lines.Count - 1
                If lines(i).Trim.StartsWith("[") Then Exit For
                If lines(i).Split("="c)(0).Trim.Equals(strKey, StringComparison.OrdinalIgnoreCase) Then line = i : Exit For
            Next
        End If
        If Not leWrite Then
            If line < 0 Then Return False
            strValue = lines(line).Substring(lines(line).IndexOf("="c) + 1)
            Return True
        End If
        If section < 0 Then
            lines.Add("[" & strSection & "]")
            section = lines.Count - 1
        End If
        If line >= 0 Then lines(line) = strKey & "=" & strValue Else lines.Insert(section + 1, strKey & "=" & strValue)
        IO.File.WriteAllLines(file, lines)
        Return True
    End Function

    ''' <summary>
    ''' Mails through the settings' SMTP server, to the vendor's mailbox (MailTo) and from MailFrom
    ''' where To or From is blank. Any failure returns False.
    ''' </summary>
    Public Function SendEMailX(ByVal strSubject As String, ByVal strBody As String, ByVal strAttachFile As String, ByVal strAttach As String, ByVal strBcc As String, ByVal strCc As String, ByVal strTo As String, ByVal strFrom As String) As Boolean
        Try
            Using mail As New Net.Mail.MailMessage(If(strFrom = "", My.Settings.MailFrom, strFrom), If(strTo = "", My.Settings.MailTo, strTo), strSubject, strBody)
                mail.IsBodyHtml = True
                If strCc <> "" Then mail.CC.Add(strCc)
                If strBcc <> "" Then mail.Bcc.Add(strBcc)
                If strAttachFile <> "" Then mail.Attachments.Add(New Net.Mail.Attachment(strAttachFile))
                Using smtp As New Net.Mail.SmtpClient(My.Settings.SmtpHost, CInt(My.Settings.SmtpPort))
                    smtp.Send(mail)
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Module
