' Validates one form field per call and returns either an empty string or a single message line
' naming the field, ending in a new line so callers can join the results of several checks. The
' rleSel flag marks the field as required.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Module ChackFun
Function ChackDay(ByVal rData As String, ByVal rColName As String, ByVal rleSel As Boolean) As String
        ChackDay = ""
        ' An empty value only produces the message when the field is required; otherwise the
        ' function returns "".
        If Fun_Days.Trim(rData) = "" Then
            If rleSel = True Then
                ChackDay = LanguageText("1151") & "「" & rColName & "」 ..." & Fun_Days.strNewLine '請輸入
            Else
            End If
        ElseIf InStr(rData, "/") <> 0 Then
            ' Only text exactly 10 characters long with a slash reaches IsDate, so an 8-character
            ' date with single-digit month and day gets the format message even if it is a valid
            ' date.
            If Len(rData) = 10 Then
                If Not IsDate(rData) Then
                    ChackDay = "「" & rColName & "」 " & LanguageText("1152") & "，格式為 yyyy/MM/dd..." & Fun_Days.strNewLine '不是日期格式
                Else
                End If
            Else
                ChackDay = "「" & rColName & "」 " & LanguageText("1152") & "，格式為 yyyy/MM/dd..." & Fun_Days.strNewLine '不是日期格式
            End If
        Else
            ' Any non-empty value without a slash is rejected as not in the expected format.
            ChackDay = "「" & rColName & "」" & LanguageText("1152") & "，格式為 yyyy/MM/dd..." & Fun_Days.strNewLine '不是日期格式
        End If
    End Function

    Function ChackData(ByVal rData As String, ByVal rColName As String, ByVal intmax As Integer, ByVal rleSel As Boolean) As String
        ChackData = ""
        ' A blank optional value skips the exit and still goes through the length check below.
        If Fun_Days.Trim(rData) = "" Then
            If rleSel = True Then
                ChackData = LanguageText("1151") & " 「" & rColName & "」 ..." & Fun_Days.strNewLine '請輸入
                Exit Function
            End If
        End If
        If Fun_Days.CLEN(rData) > intmax Then
            ChackData = "「" & rColName & "」 " & LanguageText("1153") & " " & intmax & Fun_Days.strNewLine '請輸入不可以大於 00 個字
        Else
        End If
    End Function

    Function ChackNumeric(ByVal rData As String, ByVal rColName As String, ByVal intMax As Integer, ByVal rleSel As Boolean) As String
        ChackNumeric = ""
        ' Empty text is not numeric, so an optional blank field still gets this message.
        If Not IsNumeric(rData) Then
            ChackNumeric = "「" & rColName & "」 " & LanguageText("1254") & " ..." & Fun_Days.strNewLine '必須為數字型態
        Else
            ' Zero counts as missing when the field is required, so "0.00" with rleSel true gets
            ' the input message.
            If Val(rData) = 0 Then
                If rleSel = True Then
                    ChackNumeric = LanguageText("1151") & " 「" & rColName & "」 ..." & Fun_Days.strNewLine '請輸入
                    Exit Function
                End If
            End If
            If Fun_Days.CLEN(rData) > intMax Then
                ChackNumeric = "「" & rColName & "」 " & LanguageText("1153") & " " & intMax & Fun_Days.strNewLine '請輸入不可以大於 00 個字
            Else
            End If
        End If
    End Function
End Module
