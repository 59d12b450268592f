''' <summary>
''' Keeps a shared list of fifty module code strings, sorts codes into letter groups, and builds SQL
''' text that differs between Access and SQL Server according to PubDBType. SubSysTemOpen fills
''' AryExE, and fun_AddRightTableExe places every code it produces into group A, B or C. Each Ft_
''' helper returns a fragment, most with a leading space, for callers to concatenate. Several
''' helpers build on others: Ft_TBB5Sum and Ft_TBB5_A01C01 use Ft_IIF_ISnull_Sum and Ft_Int, and
''' funACCRemainingSum combines Ft_TableTemp and Ft_Update_Join before running the batch. PubDBType
''' must be set before any helper runs, and GetVersionFromRegistry separately checks the registry
''' for a .NET Framework 4 Full install.
''' </summary>
Module MLogin
    ''' <summary>
    ''' Shared list of module codes; it stays Nothing until SubSysTemOpen runs, so read it only
    ''' after that call.
    ''' </summary>
    Public AryExE() As String
    ''' <summary>
    ''' Fills AryExE so that index i holds the text of 1000 plus i, from "1000" at 0 to "1049" at
    ''' 49.
    ''' </summary>
    Sub SubSysTemOpen()
        ReDim AryExE(49) '初始化共用數組變數
        Dim amodmix(49) As String '宣告一個數組變數

        amodmix(0) = "1000" : amodmix(1) = "1001" : amodmix(2) = "1002"
        amodmix(3) = "1003" : amodmix(4) = "1004" : amodmix(5) = "1005"
        amodmix(6) = "1006" : amodmix(7) = "1007" : amodmix(8) = "1008"
        amodmix(9) = "1009" : amodmix(10) = "1010" : amodmix(11) = "1011"
        amodmix(12) = "1012" : amodmix(13) = "1013" : amodmix(14) = "1014"
        amodmix(15) = "1015" : amodmix(16) = "1016" : amodmix(17) = "1017"
        amodmix(18) = "1018" : amodmix(19) = "1019" : amodmix(20) = "1020"
        amodmix(21) = "1021" : amodmix(22) = "1022" : amodmix(23) = "1023"
        amodmix(24) = "1024" : amodmix(25) = "1025" : amodmix(26) = "1026"
        amodmix(27) = "1027" : amodmix(28) = "1028" : amodmix(29) = "1029"
        amodmix(30) = "1030" : amodmix(31) = "1031" : amodmix(32) = "1032"
        amodmix(33) = "1033" : amodmix(34) = "1034" : amodmix(35) = "1035"
        amodmix(36) = "1036" : amodmix(37) = "1037" : amodmix(38) = "1038"
        amodmix(39) = "1039" : amodmix(40) = "1040" : amodmix(41) = "1041"
        amodmix(42) = "1042" : amodmix(43) = "1043" : amodmix(44) = "1044"
        amodmix(45) = "1045" : amodmix(46) = "1046" : amodmix(47) = "1047"
        amodmix(48) = "1048" : amodmix(49) = "1049"

        ' Array assignment shares the reference, so AryExE ends up pointing at the local array and
        ' the array made by ReDim above is discarded.
        AryExE = amodmix
    End Sub
    ''' <summary>
    ''' Sorts a code into group A, B or C through the ByRef argument and always returns True.
    ''' Unlisted codes get Z, while "1000" and "1038" leave the caller's rModOrdy untouched, so the
    ''' caller should set it first. Every code from 1000 to 1049 falls into one of the listed cases.
    ''' </summary>
    Function fun_AddRightTableExe(ByVal cMod As String, ByRef rModOrdy As String) As Boolean
        ' Trimming lets padded input match, e.g. " 1005 " reaches the A case; lowering has no
        ' effect on digit codes.
        cMod = cMod.Trim.ToLower
        Select Case cMod
            Case "1000", "1038" '列於在 資料表內
            Case "1001", "1002", "1003", "1004", "1005", "1009", "1024"
                rModOrdy = "A"
            Case "1014", "1022", "1023", "1026", "1027", "1028", "1029", "1030", _
                 "1015", "1016", "1017", "1018", _
                 "1006", "1007", _
                 "1008", _
                 "1010", "1039", "1041", "1043"
                rModOrdy = "B"
            Case "1011", "1012", "1013", "1019", "1020", "1021", "1025", "1031", _
                 "1032", "1033", "1034", "1036", "1037", _
                 "1035", "1040", "1042", "1044", "1045", "1046", "1047", "1048", "1049"
                rModOrdy = "C"
            Case Else
                rModOrdy = "Z"
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Returns the current date-time expression for the active engine, with a leading space so it
    ''' can follow a keyword directly.
    ''' </summary>
    Function Ft_getdate() As String
        Dim cBuffer As String = ""
        ' PubDBType is compared exactly with "ACCESS" here and in every helper except Ft_Like,
        ' which upper-cases it first; any other value, including a lowercase spelling, gets SQL
        ' Server syntax.
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " Now()"
            Case Else
                cBuffer = " getdate()"
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Renders a column or expression as yyyy/MM/dd text on both engines; Convert style 111 is SQL
    ''' Server's yyyy/mm/dd format, so string comparisons of the result behave alike on either
    ''' database.
    ''' </summary>
    Function Ft_yMd(ByVal byValue As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " Format({0}, 'yyyy/MM/dd')"
                cBuffer = String.Format(cBuffer, byValue)
            Case Else
                cBuffer = " Convert(VarChar(10),{0},111)"
                cBuffer = String.Format(cBuffer, byValue)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' DatePart 1 means year, 2 month, and any other number, including 0, falls back to day. For
    ''' example, Ft_DateAdd(2, "3", "x.D1") gives " DateAdd('m', 3, CDate(x.D1))" on Access and "
    ''' DateAdd(month, 3, Convert(DateTime,x.D1))" on SQL Server.
    ''' </summary>
    Function Ft_DateAdd(ByVal DatePart As Integer, ByVal addcount As String, ByVal byValue As String) As String
        Dim cBuffer As String = ""
        Dim cUnit As String = ""
        Select Case PubDBType
            Case "ACCESS"
                ' Access DateAdd takes the unit as a quoted code while SQL Server takes a bare
                ' keyword, hence two unit tables and quotes only in the Access template.
                Select Case DatePart
                    Case 1 '年
                        cUnit = "yyyy"
                    Case 2 '月
                        cUnit = "m"
                    Case Else '日
                        cUnit = "d"
                End Select
            Case Else
                Select Case DatePart
                    Case 1 '年
                        cUnit = "year"
                    Case 2 '月
                        cUnit = "month"
                    Case Else '日
                        cUnit = "day"
                End Select
        End Select
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " DateAdd('{0}', {1}, CDate({2}))"
                cBuffer = String.Format(cBuffer, cUnit, addcount, byValue)
            Case Else
                cBuffer = " DateAdd({0}, {1}, Convert(DateTime,{2}))"
                cBuffer = String.Format(cBuffer, cUnit, addcount, byValue)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Uses the same unit mapping as Ft_DateAdd. Despite its name, addcount is the start operand
    ''' and byValue the end, so the result is positive when byValue is later. Example:
    ''' Ft_datediff(3, "a.D1", "b.D2") gives " datediff(day,a.D1,b.D2)".
    ''' </summary>
    Function Ft_datediff(ByVal DatePart As Integer, ByVal addcount As String, ByVal byValue As String) As String
        Dim cBuffer As String = ""
        Dim cUnit As String = ""
        Select Case PubDBType
            Case "ACCESS"
                Select Case DatePart
                    Case 1 '年
                        cUnit = "yyyy"
                    Case 2 '月
                        cUnit = "m"
                    Case Else '日
                        cUnit = "d"
                End Select
            Case Else
                Select Case DatePart
                    Case 1 '年
                        cUnit = "year"
                    Case 2 '月
                        cUnit = "month"
                    Case Else '日
                        cUnit = "day"
                End Select
        End Select
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " datediff('{0}',{1},{2})"
                cBuffer = String.Format(cBuffer, cUnit, addcount, byValue)
            Case Else
                cBuffer = " datediff({0},{1},{2})"
                cBuffer = String.Format(cBuffer, cUnit, addcount, byValue)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Converts to text; on SQL Server the cast is to nvarchar(200), so longer values come back cut
    ''' to 200 characters.
    ''' </summary>
    Function Ft_Cstr(ByVal byValue As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " cstr({0})"
                cBuffer = String.Format(cBuffer, byValue)
            Case Else
                cBuffer = " cast({0} as nvarchar(200))"
                cBuffer = String.Format(cBuffer, byValue)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' On SQL Server the value is cast to decimal(16,2) and keeps two decimal places, while Access
    ''' cdbl yields a double, so results can differ past the second decimal.
    ''' </summary>
    Function Ft_Cdbl(ByVal byValue As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " cdbl({0})"
                cBuffer = String.Format(cBuffer, byValue)
            Case Else
                cBuffer = " cast({0} as decimal(16,2))"
                cBuffer = String.Format(cBuffer, byValue)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Builds an UPDATE that reads from a second table. The aliases a and b are fixed, so
    ''' bySetValue and byjoinValue must refer to a. and b. columns. Access takes the comma join with
    ''' the condition in WHERE; SQL Server takes the UPDATE alias FROM ... JOIN ... ON form.
    ''' </summary>
    Function Ft_Update_Join(ByVal byATabName As String, ByVal byBTabName As String _
                            , ByVal bySetValue As String, ByVal byjoinValue As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " Update {0} a, {1} b set {2} where {3}"
                cBuffer = String.Format(cBuffer, byATabName, byBTabName, bySetValue, byjoinValue)
            Case Else
                cBuffer = " Update a set {2} From {0} a join {1} b on {3}"
                cBuffer = String.Format(cBuffer, byATabName, byBTabName, bySetValue, byjoinValue)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' On Access the extra filter is ANDed to the join condition; on SQL Server it goes in a WHERE
    ''' after the join, which selects the same rows for an inner join.
    ''' </summary>
    Function Ft_Update_Join(ByVal byATabName As String, ByVal byBTabName As String _
                            , ByVal bySetValue As String, ByVal byjoinValue As String, _
                            ByVal byWhereValue As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " Update {0} a, {1} b set {2} where {3} and {4}"
                cBuffer = String.Format(cBuffer, byATabName, byBTabName, bySetValue, byjoinValue, byWhereValue)
            Case Else
                cBuffer = " Update a set {2} From {0} a join {1} b on {3} Where {4}"
                cBuffer = String.Format(cBuffer, byATabName, byBTabName, bySetValue, byjoinValue, byWhereValue)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Three-table variant with fixed aliases a, b and c. byAjoinValue is the ON condition for b
    ''' and byBjoinValue the ON condition for c; on Access all three conditions are ANDed in WHERE.
    ''' </summary>
    Function Ft_Update_Join_Join(ByVal byATabName As String, ByVal byBTabName As String _
                            , ByVal byCTabName As String, _
                            ByVal bySetValue As String _
                            , ByVal byAjoinValue As String, ByVal byBjoinValue As String _
                            , ByVal byWhereValue As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " Update {0} a, {1} b, {2} c set {3} where {4} and {5} and {6}"
                cBuffer = String.Format(cBuffer, byATabName, byBTabName, byCTabName _
                                        , bySetValue, byAjoinValue, byBjoinValue, byWhereValue)
            Case Else
                cBuffer = " Update a set {3} From {0} a join {1} b on {4} join {2} c on {5} Where {6}"
                cBuffer = String.Format(cBuffer, byATabName, byBTabName, byCTabName _
                                        , bySetValue, byAjoinValue, byBjoinValue, byWhereValue)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Returns 0 instead of NULL when no rows or only NULL values are summed; the Access isnull
    ''' takes a single argument, so the sum is repeated inside iif.
    ''' </summary>
    Function Ft_IIF_ISnull_Sum(ByVal ByColName As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " iif(isnull(sum({0})),0,sum({0}))"
                cBuffer = String.Format(cBuffer, ByColName)
            Case Else
                cBuffer = " isnull(sum({0}),0)"
                cBuffer = String.Format(cBuffer, ByColName)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Same guard with max and a caller-chosen fallback, e.g. Ft_IIF_ISnull_MAX("A01", "'0'") gives
    ''' " isnull(max(A01),'0')" on SQL Server.
    ''' </summary>
    Function Ft_IIF_ISnull_MAX(ByVal ByColName As String, ByVal byIsNullValue As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " iif(isnull(max({0})),{1},max({0}))"
                cBuffer = String.Format(cBuffer, ByColName, byIsNullValue)
            Case Else
                cBuffer = " isnull(max({0}),{1})"
                cBuffer = String.Format(cBuffer, ByColName, byIsNullValue)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Applies the same null-guard pattern to count.
    ''' </summary>
    Function Ft_IIF_ISnull_Count(ByVal ByColName As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " iif(isnull(count({0})),0,count({0}))"
                cBuffer = String.Format(cBuffer, ByColName)
            Case Else
                cBuffer = " isnull(count({0}),0)"
                cBuffer = String.Format(cBuffer, ByColName)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Trims both inputs; the Access template has no leading space, so callers must supply their
    ''' own separator before it.
    ''' </summary>
    Function Ft_IIF_Isnull(ByVal ByColName As String, ByVal byIsNullValue As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = "iif(isnull({0}),{1},{0})"
                cBuffer = String.Format(cBuffer, ByColName.Trim, byIsNullValue.Trim)
            Case Else
                cBuffer = " isnull({0},{1})"
                cBuffer = String.Format(cBuffer, ByColName.Trim, byIsNullValue.Trim)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Gives Access iif or a SQL Server CASE WHEN; the condition must be a boolean expression valid
    ''' on the chosen engine.
    ''' </summary>
    Function Ft_IIF(ByVal ByChackValue As String, ByVal ByChackTrue As String, ByVal byChackFalse As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = "iif({0},{1},{2})"
                cBuffer = String.Format(cBuffer, ByChackValue.Trim, ByChackTrue.Trim, byChackFalse.Trim)
            Case Else
                cBuffer = " case When {0} Then {1} else {2} END "
                cBuffer = String.Format(cBuffer, ByChackValue.Trim, ByChackTrue.Trim, byChackFalse.Trim)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Builds a case-insensitive contains filter prefixed with ByAndOr. Access lowercases both
    ''' sides and tests for a nonzero InStr position; SQL Server uses LIKE, with % added on both
    ''' sides before the value passes through SqlInsert.
    ''' </summary>
    Function Ft_Like(ByVal ByAndOr As String, ByVal ByColName As String, ByVal ByValues As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType.ToUpper
            Case "ACCESS"
                cBuffer = " {0} InStr(1,LCase({1}),LCase({2}),0) <>0 "
                ' No wildcards here, since InStr already matches anywhere in the column.
                cBuffer = String.Format(cBuffer, ByAndOr, ByColName, SqlInsert(ByValues, False))
            Case Else
                cBuffer = " {0} {1} like {2} "
                cBuffer = String.Format(cBuffer, ByAndOr, ByColName, SqlInsert("%" & ByValues & "%", False))
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Access isnumeric gives a boolean compared with true/false, while SQL Server's gives 1 or 0,
    ''' hence the two literal forms.
    ''' </summary>
    Function Ft_Isnumeric(ByVal ByColName As String, ByVal ByChackValue As Boolean) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                If ByChackValue Then
                    cBuffer = "isnumeric({0})=true"
                Else
                    cBuffer = "isnumeric({0})=false"
                End If
                cBuffer = String.Format(cBuffer, ByColName.Trim)
            Case Else
                If ByChackValue Then
                    cBuffer = "isnumeric({0})=1"
                Else
                    cBuffer = "isnumeric({0})=0"
                End If
                cBuffer = String.Format(cBuffer, ByColName.Trim)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Supplies a placeholder for an image column in a select list: NULL on Access, and on SQL
    ''' Server an empty binary value cast to image, so the column carries the image type.
    ''' </summary>
    Function Ft_ImageCol() As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " null "
            Case Else
                cBuffer = " cast(0x as image) "
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' On SQL Server the # prefix makes a temporary table local to the connection; on Access the
    ''' name stays a normal table, so it must be dropped explicitly, as funACCRemainingSum does.
    ''' </summary>
    Function Ft_TableTemp(ByVal byTabName As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " " & byTabName
            Case Else
                cBuffer = " #" & byTabName
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Reads the .NET Framework setup tree through the 32-bit view of HKEY_LOCAL_MACHINE and
    ''' returns True only when the collected text contains both "v4" and "Full". Each key whose name
    ''' starts with v adds a line. Keys without their own Version are searched one level deeper,
    ''' where a child named Full under a v4 key supplies both tokens.
    ''' </summary>
    Public Function GetVersionFromRegistry() As Boolean
        Dim strBuilder As String = ""
        Dim ndpKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey. _
        OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine,
        Microsoft.Win32.RegistryView.Registry32).OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\")
        Try
            For Each versionKeyName As String In ndpKey.GetSubKeyNames()
                If versionKeyName.StartsWith("v") Then
                    Dim versionKey As Microsoft.Win32.RegistryKey = ndpKey.OpenSubKey(versionKeyName)
                    Dim name As String = DirectCast(versionKey.GetValue("Version", ""), String)
                    Dim sp As String = versionKey.GetValue("SP", "").ToString()
                    Dim install As String = versionKey.GetValue("Install", "").ToString()
                    If install = "" Then 'No install info; it must be in a child subkey
                        strBuilder = String.Concat(strBuilder, versionKeyName, "  ", name, Fun_Days.strNewLine)
                    Else
                        If sp <> "" AndAlso install = "1" Then
                            strBuilder = String.Concat(strBuilder, versionKeyName, "  ", name, "  SP", sp, Fun_Days.strNewLine)
                        End If
                    End If
                    ' A key with its own Version is reported from its own values only; the child
                    ' loop runs just for keys whose Version is empty.
                    If name <> "" Then : Continue For : End If
                    For Each subKeyName As String In versionKey.GetSubKeyNames()
                        Dim subKey As Microsoft.Win32.RegistryKey = versionKey.OpenSubKey(subKeyName)
                        name = DirectCast(subKey.GetValue("Version", ""), String)
                        ' sp is refreshed only when the child has a Version, so otherwise the
                        ' parent's SP value carries over into the text.
                        If name <> "" Then : sp = subKey.GetValue("SP", "").ToString : End If
                        install = subKey.GetValue("Install", "").ToString
                        If install = "" Then 'No install info; it must be in a child subkey
                            strBuilder = String.Concat(strBuilder, versionKeyName, "  ", name, Fun_Days.strNewLine)
                        Else
                            If sp <> "" AndAlso install = "1" Then
                                strBuilder = String.Concat(strBuilder, "  ", subKeyName, "  ", name, "  SP", sp, Fun_Days.strNewLine)
                            ElseIf install = "1" Then
                                strBuilder = String.Concat(strBuilder, "  ", subKeyName, "  ", name, Fun_Days.strNewLine)
                            End If
                        End If
                    Next

                End If
            Next
        Finally
            ' Finally releases the root key even when a subkey read throws.
            If Not ndpKey Is Nothing Then : ndpKey.Dispose() : End If
        End Try
        ' InStr returns 0 when the text is absent. Both substrings may appear anywhere in the
        ' accumulated lines, not necessarily on the same line.
        If (InStr(strBuilder, "v4") <> 0) And (InStr(strBuilder, "Full") <> 0) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Adds grouped CodeM totals into TBA012.C02 for codes below '4', reading a table named
    ''' funACCRemainingSum (a temp table on SQL Server) that the caller must have filled already.
    ''' All four statements are queued in one StringBuilder and passed to Exec_SqlMSAC together.
    ''' </summary>
    Public Sub funACCRemainingSum(ByRef DB As EZTSlogic.ClassDB)
        Dim strSQL As String
        Dim sqlBuffer As New System.Text.StringBuilder
        strSQL = "select Code,sum(CodeM) as CodeM into " & Ft_TableTemp("funACCRemainingSumTemp") & " From " & Ft_TableTemp("funACCRemainingSum")
        ' Code is compared as text, so "39" and "3A" qualify while "4" and "40" do not.
        strSQL &= " where Code<'4' Group by Code"
        sqlBuffer.Length = 0 : sqlBuffer.AppendLine(strSQL)
        ' Runs after the SELECT INTO that creates the summary table and before the drops. Each
        ' matching TBA012 row gets its code's total added, e.g. a C02 of 100 with source rows of
        ' 20 and 5 becomes 125.
        strSQL = Ft_Update_Join("TBA012", Ft_TableTemp("funACCRemainingSumTemp"), "a.C02=a.C02+b.CodeM", "a.A01=b.Code")
        sqlBuffer.AppendLine(strSQL)
        ' The drops run last so both working tables are removed; on Access they would otherwise
        ' persist between calls.
        strSQL = "Drop Table " & Ft_TableTemp("funACCRemainingSum")
        sqlBuffer.AppendLine(strSQL)
        strSQL = "Drop Table " & Ft_TableTemp("funACCRemainingSumTemp")
        sqlBuffer.AppendLine(strSQL)
        Exec_SqlMSAC(DB, sqlBuffer) : sqlBuffer.Length = 0
    End Sub
    ''' <summary>
    ''' Gives the same output as Ft_TableTemp.
    ''' </summary>
    Public Function Ft_Tb(ByVal byTabName As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = " " & byTabName
            Case Else
                cBuffer = " #" & byTabName
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Rounds toward negative infinity on both engines: Access int(-2.5) and FLOOR(-2.5) both give
    ''' -3, and 7.9 gives 7.
    ''' </summary>
    Public Function Ft_Int(ByVal cValue As String) As String
        Dim cBuffer As String = ""
        Select Case PubDBType
            Case "ACCESS"
                cBuffer = String.Format(" int({0}) ", cValue)
            Case Else
                cBuffer = String.Format(" FLOOR({0}) ", cValue)
        End Select
        Return cBuffer
    End Function
    ''' <summary>
    ''' Returns a parenthesized derived table for use in FROM. Without leGroup it holds null-safe
    ''' sums of C01, C03, C04 and C05 from TBB005 per A01.
    ''' </summary>
    Function Ft_TBB5Sum(Optional ByVal leGroup As Boolean = False)
        Dim strSQL As String
        If leGroup = False Then
            strSQL = "(select A01,"
            strSQL &= Ft_IIF_ISnull_Sum("C01") & " as C01,"
            strSQL &= Ft_IIF_ISnull_Sum("C03") & " as C03,"
            strSQL &= Ft_IIF_ISnull_Sum("C04") & " as C04,"
            strSQL &= Ft_IIF_ISnull_Sum("C05") & " as C05 "
            strSQL &= " from TBB005 Group by A01)"
            Return strSQL
        End If
        ' With leGroup, each TBA011GRIT row x links through C01 to an A01 in TBB005, and x.C02 is
        ' the divisor; each x.A01 gets the smallest whole quotient over its rows. Example: sums 10
        ' and 9 with C02 of 3 and 2 give 3 and 4, so C01 is 3.
        strSQL = " (Select x.A01,"
        strSQL &= "min(" & Ft_Int("y.YC01/x.C02") & ") as C01,"
        strSQL &= "min(" & Ft_Int("y.YC03/x.C02") & ") as C03,"
        strSQL &= "min(" & Ft_Int("y.YC04/x.C02") & ") as C04,"
        strSQL &= "min(" & Ft_Int("y.YC05/x.C02") & ") as C05"
        strSQL &= " from (TBA011GRIT x "
        strSQL &= "     left join  (select A01,"
        strSQL &= Ft_IIF_ISnull_Sum("C01") & " as YC01,"
        strSQL &= Ft_IIF_ISnull_Sum("C03") & " as YC03,"
        strSQL &= Ft_IIF_ISnull_Sum("C04") & " as YC04,"
        strSQL &= Ft_IIF_ISnull_Sum("C05") & " as YC05 "
        ' The left join keeps x rows without TBB005 totals; their quotient is NULL, and min skips
        ' it.
        strSQL &= "     from TBB005 Group by A01) y on x.C01=y.A01) Group by x.A01)"
        Return strSQL
    End Function
    ''' <summary>
    ''' Builds the same two shapes as Ft_TBB5Sum, limited to TBB005 rows whose A03 matches cPwID
    ''' passed through SqlInsert; grouped mode computes only C01 and returns 0 for C03 and C04.
    ''' </summary>
    Function Ft_TBB5_A01C01(ByVal cPwID As String, Optional ByVal leGroup As Boolean = False)
        Dim strSQL As String
        If leGroup = False Then
            ' No summing happens here, so an A01 can appear on several rows.
            strSQL = "(select A01,C01,C03,C04 from TBB005 where A03={0})"
            Return String.Format(strSQL, SqlInsert(cPwID, False))
        End If
        strSQL = " (Select x.A01,"
        strSQL &= "min(" & Ft_Int("y.YC01/x.C02") & ") as C01,0 as C03,0 as C04"
        strSQL &= " from (TBA011GRIT x "
        strSQL &= "     left join  (select A01,"
        strSQL &= Ft_IIF_ISnull_Sum("C01") & " as YC01"
        ' String.Format runs after the concatenation, so {0} must be the only placeholder; the
        ' Ft_IIF_ISnull_Sum and Ft_Int fragments contain no braces.
        strSQL &= "     from TBB005 where A03={0} Group by A01) y on x.C01=y.A01) Group by x.A01)"
        Return String.Format(strSQL, SqlInsert(cPwID, False))
    End Function
End Module
