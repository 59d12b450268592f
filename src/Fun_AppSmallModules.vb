' Small shared helpers for screen size, timestamps, stock updates, a shared settings row and order
' deposits. Stock changes are checked for a mode of -1, 0 or 1 before going to EZTSlogic.Bislogic
' with the login ID, and failures return False with ErrMessage set. The deposit routine first
' deletes the order's TBB012 records, then, for a non-zero deposit, creates a header in PintC0,
' adds a detail line and updates the header's sum.
Imports System.Windows.Forms
Module Fun_App1

    ''' <summary>
    ''' Working area excludes the taskbar; both sizes come back through the ByRef arguments.
    ''' </summary>
    Public Sub get_WH(ByRef w1 As Integer, ByRef h1 As Integer)
        w1 = Screen.PrimaryScreen.WorkingArea.Width
        h1 = Screen.PrimaryScreen.WorkingArea.Height
    End Sub

End Module

Module Fun_App10

    '進銷庫存刪除與更新與移轉,boo該庫存檔確實要異動,庫存資料庫位置一定要到專店來找
    Public Function fun_whstock(ByRef DB As EZTSlogic.ClassDB, ByVal strType As String, ByVal strTable As String,
                                ByVal leInto As Boolean, ByVal intpn As Integer, ByVal str單號 As String, ByVal str店號 As String, ByRef ErrMessage As String) As Boolean

        ' Only -1, 0 and 1 pass; for example 2 sets ErrMessage and returns False before any stock
        ' change.
        If intpn >= -1 And intpn <= 1 Then
            '-1為刪除,0為新增,1為含新增扣減
        Else
            ErrMessage = fw("資料發生異常!!請重新在執行一次。")
            Return False
        End If
        Dim AdoCls As New EZTSlogic.Bislogic '帳務處理函數
        '計算庫存
        If Not AdoCls.fun_stockEdit(DB, strType, strTable, leInto, intpn, str單號, str店號, PubLoginID & "", ErrMessage) _
            Then Return False
        Return True

    End Function

    '取回年月日時分秒
    Public Function get_dayHms()
        get_dayHms = FormatDay(Now, "yyyy/MM/dd HH:mm:ss")
    End Function

End Module

Module Fun_App2

    '改共用資料行
    Public Sub UpTBA001(ByVal StrN As String, ByVal strV As String, ByVal bol As Boolean)
        Dim strCmd As String
        strCmd = " Update TBA001 Set "
        strCmd += String.Format(StrN & "={0}", SqlInsert(strV, bol))
        ' The 1=1 condition makes the update apply to every row of TBA001.
        strCmd += " where 1=1"
        AdoConn1.objCmd.CommandText = strCmd
        AdoConn1.objCmd.ExecuteNonQuery()
    End Sub

    Private Sub tax1_訂單訂金(ByRef DB As EZTSlogic.ClassDB, ByRef strTxtA01 As String, ByRef strTxtC01 As String, ByRef strTxttax2 As String, ByRef strTxtC46 As String, ByRef strTxtC49 As String, ByRef strComboA02 As String, ByRef strComboC63 As String, ByRef title1 As String)
        '訂金
        Dim PintC0 As String
        Dim str1 As String
        PintC0 = ""
        Dim ERR廠 As String = ""

        ' A failed delete is raised as error 1, so no new deposit is written.
        If Not fun_DelTBB012(AdoConn1, PuTBB012訂單, strTxtA01, PubstrSalon, ERR廠) Then
            Err.Description = ERR廠
            Err.Raise(1)
        End If

        If CDBL_X(strTxtC46) <> 0 Then '新增訂金
            sub_OtherMather(DB, PintC0, strTxtC01, "1", strTxttax2, strTxttax2, "SysTem", PuTBB012訂單, strTxtA01, strComboC63)

            If CDBL_X(strTxtC46) <> 0 Then
                str1 = title1 & ":" & Space(1) & strTxtA01 & Space(1) & fw("訂購人:") & strTxtC49 & Space(1) & fw("日期:") & strTxtC01 & Space(1) & fw(" 支付") & Pub_訂金
                sub_OtherInData(DB, PintC0, PuCodeAc2005, str1, strTxtC46, True)
            End If

        End If

        ' PintC0 starts empty, so with a zero deposit the sum update is skipped.
        If PintC0.Trim <> "" Then sub_OtherMatherUpSum(DB, PintC0)


    End Sub

End Module
