''' <summary>
''' Supplies shared pieces for shipping priority and warehouse lookups. A SQL expression reduces
''' column C52 to '9' (normal), '1' (priority) or 'X' (on hold), and matching value lists fill a
''' ComboBox or a grid combo column. A further function picks a table source for TBA011 based on
''' PuC109. The overloads of fun_出貨順序公版 use the same three codes, so a value chosen in a combo lines
''' up with the SQL expression.
''' </summary>
Module Fun_App9
    ''' <summary>
    ''' strTable別名 is prefixed directly with no separator, so pass it with one: "T." gives
    ''' T.C52='9'. The nested Ft_IIF sends any value other than 9 or 1 to 'X'.
    ''' </summary>
    Public Function fun_出貨順序公版(ByVal strTable別名 As String) As String
        ' 1=優先出貨 
        ' 9=正常
        ' X=暫不出貨 
        Return MLogin.Ft_IIF(strTable別名 & "C52='9'", "'9'", MLogin.Ft_IIF(strTable別名 & "C52='1'", "'1'", "'X'"))

    End Function
    Public Function fun_出貨順序公版(ByVal objCombo As ComboBox, Optional ByVal leSpace As Boolean = False) As Boolean
        '   Combox 出貨順序資料定義
        Dim strValue() As String
        Dim strDisplay() As String

        ' With leSpace, a blank value comes first to mean no filter; the value and display arrays
        ' must keep the same length and stay in step by index.
        If leSpace = True Then
            ReDim strValue(3)
            ReDim strDisplay(3)

            strValue(0) = ""
            strDisplay(0) = fw("不區分")

            strValue(1) = "9"
            strDisplay(1) = fw("正常")

            strValue(2) = "1"
            strDisplay(2) = fw("優先出貨")

            strValue(3) = "X"
            strDisplay(3) = fw("暫不出貨")
        Else
            ReDim strValue(2)
            ReDim strDisplay(2)

            strValue(0) = "9"
            strDisplay(0) = fw("正常")

            strValue(1) = "1"
            strDisplay(1) = fw("優先出貨")

            strValue(2) = "X"
            strDisplay(2) = fw("暫不出貨")

        End If

        Call ComboListsNotDB(objCombo, strValue, strDisplay)

        Return True

    End Function
    ''' <summary>
    ''' Builds the same lists as the ComboBox overload, so any change to the codes must be made in
    ''' both.
    ''' </summary>
    Public Function fun_出貨順序公版(ByVal objCombo As DataGridViewComboBoxColumn, Optional ByVal leSpace As Boolean = False) As Boolean
        '   Combox 出貨順序資料定義
        Dim strValue() As String
        Dim strDisplay() As String
        If leSpace = True Then
            ReDim strValue(3)
            ReDim strDisplay(3)

            strValue(0) = ""
            strDisplay(0) = fw("不區分")

            strValue(1) = "9"
            strDisplay(1) = fw("正常")

            strValue(2) = "1"
            strDisplay(2) = fw("優先出貨")

            strValue(3) = "X"
            strDisplay(3) = fw("暫不出貨")
        Else
            ReDim strValue(2)
            ReDim strDisplay(2)

            strValue(0) = "9"
            strDisplay(0) = fw("正常")

            strValue(1) = "1"
            strDisplay(1) = fw("優先出貨")

            strValue(2) = "X"
            strDisplay(2) = fw("暫不出貨")

        End If

        Call ComboListsNotDB(objCombo, strValue, strDisplay)

        Return True

    End Function
    Public Function Ft_TBA011_WHC09(ByVal byWHID As String) As String
        Dim lestrReturn As String
        ' When PuC109 is "A", a per-warehouse subquery from TBA011WH renames C01 to C09, so it can
        ' be used where the table name TBA011 would otherwise go.
        If PuC109 = "A" Then
            lestrReturn = "(select A01,C01 as C09 from TBA011WH where A02={0})"
            lestrReturn = String.Format(lestrReturn, SqlInsert(byWHID))
        Else
            lestrReturn = "TBA011"
        End If
        Return lestrReturn
    End Function

End Module
