Imports System.Runtime.InteropServices
Imports System
Module fun_Module1

#Region "INI 檔案讀寫設定"
    '取得 INI 檔的資訊
    '讀INI檔案變數
    ' [in] lpSection (String) 區段名稱	指定區段名稱 (ex:[SystemInfo]中的 SystemInfo)
    ' [in] lpKeyName (String) 索引名稱	指定索引名(ex:ComputerName)
    ' [in] lpDefault (String) 預設傳回值	沒有 INI 檔或設定為此參數値時，內定傳回的字串。若沒設定，則可用 vbNullString 傳回 Null 值。
    ' [out] lpReturnedString (String) 傳回字串	儲存傳回的字串緩衝區，須先初始化欲傳回的字串長度 (ex: ReturnVal = Space(1024))。
    ' [in] nSize (Long) 字串長	傳回字串的長度
    ' [in] lpFileName (String) INI 檔名	要讀取的 INI 檔名，可省略，缺省時為 WIN.INI。
    ' 傳回值:傳回實際讀取的位元組數，若為零，表示讀取失敗。

    Public Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As UInteger, ByVal lpFileName As String) As UInteger
    ''' <summary>
    ''' The read uses the Unicode entry point, whose count is in characters; the write uses the ANSI
    ''' one, so section, key and value pass through the system code page.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Long


    'API:WritePrivateProfileString
    '寫入設定到 INI 檔
    ' [in] lpSection (String) 區段名稱	指定區段名稱 (ex:[SystemInfo]中的 SystemInfo)
    ' [in] lpKeyName (String) 索引名稱	指定索引名(ex:ComputerName)，若欲刪除區段名或索引名時，可設為零值 vbNullString。
    ' [in] lpString (String) 設定值	指定之索引的設定值。若 lpKeyName 參數設定為零值時，可刪除所設定的行。
    ' [in] lpFileName (String) INI 檔名	欲寫入設定的 INI 檔名，缺省時為 WIN.INI。
    ' 傳回值:若成功執行，傳回至非零。

    Function Ini_Key_get(ByVal cFile As String, ByVal cSection As String, ByVal cKeyName As String) As String
        Dim nRet As UInt32
        Dim nSize As UInt32
        ' The buffer holds 512 characters, so longer values come back cut short.
        nSize = Convert.ToUInt32(512)
        Dim cBuf As String = Space(512)
        nRet = GetPrivateProfileString(cSection, cKeyName, "", cBuf, nSize, cFile)
        ' A zero count returns "", so a missing key and an empty value look the same.
        If nRet > 0 Then
            Return Left(cBuf, CInt(nRet))
        Else
            Return ""
        End If
    End Function
    Function Ini_Key_Put(ByVal cFile As String, ByVal cSection As String, ByVal cKeyName As String, ByVal cData As String)
        Dim nRet As Long
        nRet = WritePrivateProfileString(cSection, cKeyName, cData, cFile)
        ' This always returns "", and the write result in nRet is not passed on.
        Return ""
    End Function
#End Region

    ''' <summary>
    ''' Each character becomes its Asc code, separated by commas, so "AB" gives "65,66". Empty input
    ''' gives the marker "space", which FunPOut turns back into "".
    ''' </summary>
    Public Function FunPIn(ByVal strTemp As String) As String
        Dim strP As String
        Dim x As Double
        strP = ""
        If strTemp = "" Then
            Return "space"
        Else
            For x = 1 To Len(strTemp)
                strP = strP & Asc(Mid(strTemp, x, x + 1)) & ","
            Next
            Return Left(strP, Len(strP) - 1)
        End If
    End Function
    '-----------------------------------------------
    Public Function FunPOut(ByVal strTemp) As String
        Dim strP As String
        Dim x As Double
        strP = ""
        If strTemp = "space" Then
            Return ""
        Else
            Dim strM As Object
            ' Each code goes back through Chr. Non-ASCII text round-trips only if FunPIn and
            ' FunPOut run under the same code page.
            strM = Split(strTemp, ",")
            For x = 0 To UBound(strM)
                strP = strP & Chr(CInt(strM(x)))
            Next
            Return strP
        End If
    End Function
    '-----------------------------------------------
    Function FunPage(ByVal cPage As Integer, ByVal cPageCount As Integer, ByVal cIntData As Integer) As String

        ' Integer divided by integer gives a Double here, so the total rounds up: FunPage(2, 45,
        ' 20) returns "第2頁/共3頁". A count of 0 returns "第0頁/共0頁" whatever cPage is.
        If Math.Ceiling(cPageCount / cIntData) <= 0 Then
            Return "第0頁/共0頁"
        Else
            Return "第" & cPage & "頁/共" & Math.Ceiling(cPageCount / cIntData) & "頁"
        End If
    End Function
End Module
