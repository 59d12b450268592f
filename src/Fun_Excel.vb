' Writes formatted text into Excel worksheet ranges through Office interop, and pads strings to a
' fixed display width. PubOpenExcelApplication creates the Application object first. PubOpenExcel
' and Dsp_cell then take that object by reference. PubOpenExcel opens a workbook, and Dsp_cell
' merges and formats a block of cells, building its A1 address with GetExcelCol. SetStr uses
' TxtLen so that characters counted as double width take two padding columns.
Option Strict Off
Imports System
Imports Microsoft.Office.Interop.Excel
'------------------------------------------------------------
Module Fun_Excel
    '------------ 固定寫法 --------------
    Public Const xlCenter = -4108
    Public Const xlMedium = -4138
    Public Const xlRight = -4152
    Public Const xlLeft = -4131
    Public Const xlVertical = -4166
    Public Const xlDouble = -4119

    Public Const xlEdgeBottom = 9
    Public Const xlEdgeTop = 8

    Public Const xlContinuous = 1
    Public Const xlThin = 2
    Public Const xlEdgeRight = 10
    Public Const xlEdgeLeft = 7
    Public Const xlThick = 4
    Public Const xlTop = -4160
    Public Const xlHairline = 1
    '-------------------------------------
    Public X1 As Microsoft.Office.Interop.Excel.Application
    '-------------------------------------
    Function Dsp_cell(ByRef oObj As Microsoft.Office.Interop.Excel.Application, _
                      ByVal nX1 As Integer, ByVal nY1 As Integer, _
                      ByVal nX2 As Integer, ByVal nY2 As Integer, _
                      ByVal Dsp_Str As String, _
                      Optional ByVal show As String = "", _
                      Optional ByVal nColor As Long = 0, _
                      Optional ByVal cFont As String = "", _
                      Optional ByVal nSize As Integer = 0, _
                      Optional ByVal lUnderline As Boolean = False, _
                      Optional ByVal lBold As Boolean = False, _
                      Optional ByVal nHeight As Integer = 0, _
                      Optional ByVal lSpace As Boolean = False, _
                      Optional ByVal cBorder As String = "", _
                      Optional ByVal WrapText As Boolean = False) As Boolean
        ' Text is centred unless show says otherwise; show is compared case-insensitively, so "r"
        ' or "R" right-aligns, "l" or "L" left-aligns, and any other value stays centred.
        Dim cCell As String, cSeat As Integer = xlCenter
        Dim cXcel1 As String, cXcel2 As String
        If UCase(show) = "R" Then cSeat = xlRight
        If UCase(show) = "L" Then cSeat = xlLeft

        ' nX is the column number and nY the row, and Trim turns the row integer into text, so
        ' nX1=1, nY1=3, nX2=4, nY2=3 gives "A3:D3".
        cXcel1 = GetExcelCol(nX1) & Trim(nY1)
        cXcel2 = GetExcelCol(nX2) & Trim(nY2)

        cCell = cXcel1 & ":" & cXcel2

        oObj.Range(cCell).MergeCells = True
        oObj.Range(cCell).HorizontalAlignment = cSeat
        oObj.Range(cCell).VerticalAlignment = xlCenter

        ' Surrounding spaces survive only when lSpace is True, which keeps padding such as the
        ' padding added by SetStr.
        If lSpace = False Then
            Dsp_Str = LTrim(RTrim(Dsp_Str))
        End If
        oObj.Range(cCell).Value = Dsp_Str
        ' Each formatting option is applied only when it differs from its default, so 0, an empty
        ' string or False leaves the range's existing formatting as it was.
        If nColor <> 0 Then oObj.Range(cCell).Interior.ColorIndex = nColor
        If cFont > "" Then oObj.Range(cCell).Font.Name = cFont
        If nSize > 0 Then oObj.Range(cCell).Font.Size = nSize
        If lBold = True Then oObj.Range(cCell).Font.Bold = lBold
        If lUnderline = True Then oObj.Range(cCell).Font.Underline = lUnderline
        If nHeight > 0 Then oObj.Range(cCell).RowHeight = nHeight
        ' cBorder is read by position as top, bottom, left, right, and a "1" in a position draws a
        ' thin edge: "1010" gives top and left borders, and a shorter string skips the missing
        ' edges.
        If cBorder > "" Then
            '上,下,左,右
            If Mid(cBorder, 1, 1) = "1" Then oObj.Range(cCell).Borders(XlBordersIndex.xlEdgeTop).Weight = xlThin
            If Mid(cBorder, 2, 1) = "1" Then oObj.Range(cCell).Borders(XlBordersIndex.xlEdgeBottom).Weight = xlThin
            If Mid(cBorder, 3, 1) = "1" Then oObj.Range(cCell).Borders(XlBordersIndex.xlEdgeLeft).Weight = xlThin
            If Mid(cBorder, 4, 1) = "1" Then oObj.Range(cCell).Borders(XlBordersIndex.xlEdgeRight).Weight = xlThin
        End If
        If WrapText Then oObj.Range(cCell).WrapText = WrapText

        Return True
    End Function
    '---------------------------------------------
    Function GetExcelCol(ByVal Col As Integer) As String
        ' Produces at most two letters. The first letter comes from (Col - 1) \ 26 when Col is
        ' over 26, and the second from Col Mod 26, where 0 maps to Z. Col 28 gives "AB", 52 gives
        ' "AZ" and 53 gives "BA".
        Dim myCol As String = ""
        If Col > 26 Then myCol = Chr((Col - 1) \ 26 + 64)
        If Col Mod 26 = 0 Then
            myCol = myCol & "Z"
        Else
            myCol = myCol & Chr(Col Mod 26 + 64)
        End If
        GetExcelCol = myCol
    End Function
    '---------------------------------------------
    Public Function PubOpenExcel(ByRef oRObj As Microsoft.Office.Interop.Excel.Application, _
                                      ByVal cVFileName As String) As Boolean
        Try
            ' A missing file raises error 1 here, and the outer Catch raises it again with the
            ' same description, so the caller sees the file-name message.
            If My.Computer.FileSystem.FileExists(cVFileName) = False Then
                Err.Description = cVFileName & "，檔案不存在。"
                Err.Raise(1)
            Else
                Try
                    oRObj.Workbooks.Open(cVFileName)

                Catch ex As Exception
                    Err.Description = "請安裝「Microsoft Office Excel」。" & strNewLine & "請勿安裝隨機免費版如 Office Starter。"
                End Try
            End If
        Catch ex As Exception
            Err.Description = Err.Description
            Err.Raise(1)
        End Try
        Return True
    End Function

    Public Function PubOpenExcelApplication(ByRef oRObj As Microsoft.Office.Interop.Excel.Application) As Boolean
        Try
            ' CreateObject starts Excel by its ProgID, and ByRef hands the instance back to the
            ' caller; if it fails, error 1 is raised with an install message.
            oRObj = CreateObject("Excel.Application")
        Catch ex As Exception
            '若無表示硬碟中沒有安裝 MS 的強打
            Err.Description = "請安裝「Microsoft Office Excel」。" & strNewLine & "請勿安裝隨機免費版如 Office Starter。"
            Err.Raise(1)
        End Try
        Return True
    End Function

#Region "Function SetStr(ByVal cnStr As String,ByVal nLen As Integer,Optional cSeat As String = ""L"") As String"
    Function SetStr(ByVal cnStr As String, Optional ByVal nLen As Integer = 10, Optional ByVal cSeat As String = "L") As String
        ' The input is trimmed before it is measured, and text as wide as nLen or wider is
        ' returned trimmed but not cut.
        Dim dData As String = Trim(cnStr)
        Dim nCnt As Integer = TxtLen(dData)
        Dim nVer As Integer
        If nCnt = nLen Then Return dData
        If nCnt > nLen Then Return dData

        Select Case UCase(cSeat)
            Case "R" : dData = Space(nLen - nCnt) & dData
            Case "L" : dData = dData & Space(nLen - nCnt)
            Case Else
                ' When centring, the odd space goes on the left. For nLen 10 and width 3, nVer is
                ' 3 and (10 + 3) Mod 2 is 1, giving 4 spaces before and 3 after.
                nVer = (nLen - nCnt) \ 2
                dData = Space(nVer + (nLen + nCnt) Mod 2) & dData & Space(nVer)
        End Select
        SetStr = dData
    End Function
#End Region

#Region "Function TxtLen(ByVal cnStr As String) As Integer"
    Function TxtLen(ByVal cnStr As String) As Integer
        Dim nLen As Integer, nMin As Integer

        ' Counts display columns, not characters: a character whose Asc code is positive adds 1,
        ' and any other character adds 2.
        nLen = 0
        For nMin = 1 To Len(cnStr)

            If Asc(Mid(cnStr, nMin, 1)) > 0 Then
                nLen = nLen + 1
            Else
                nLen = nLen + 2
            End If
        Next
        TxtLen = nLen
    End Function
#End Region


End Module
