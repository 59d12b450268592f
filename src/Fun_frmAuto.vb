' Scales a form's controls in proportion to changes in the form's size, sets control fonts
' according to the screen DPI, and converts interface text when a language setting is "A". The
' caller keeps PrevResizeX (and PrevResizeY) for each form, starting at 0. The first SubAutoFromX
' call only records the size. Each later call scales the controls by the ratio of new size to
' recorded size, recurses into containers through SubAutoControls, and then stores the new size.
' fw converts a single string, and fw_gridhand applies fw to a grid's column headers once.
Imports Microsoft.VisualBasic
Module Fun_frmAuto
    ''' <summary>
    ''' SetFontSize picks a point size from this value; any value outside 96 to 999, including the
    ''' default 0, changes nothing.
    ''' </summary>
    Public Pudpi As Integer

    Sub SubAutoFromX(ByRef tmpForm As Form, _
                     ByRef PrevResizeX As Long)
        ' 窗體縮放函數,在Form的Resize事件中調用 
        ' tmpForm  : 被縮放的窗體對象
        ' PrevResizeX  : 窗體的長或寬 
        ' 必須將窗體 FormBorderStyle 設為 2 - Sizable
        On Error Resume Next
        Dim c As Control
        '-------- 初始化各控件 ----------
        If PrevResizeX = 0 Then
            ' A zero width means no size has been recorded yet, so this call only stores the
            ' baseline and scales nothing.
            PrevResizeX = tmpForm.Size.Width
            Exit Sub
        End If

        ' Menus, tool strips, grids and status strips keep their geometry. Every other control has
        ' Left and Width multiplied by the new width over the old. For example, a form going from
        ' 800 to 1000 turns Left 100 and Width 200 into 125 and 250.
        For Each c In tmpForm.Controls
            If TypeOf c Is MenuStrip Then
                Continue For
            ElseIf TypeOf c Is ToolStrip Then
                Continue For
            ElseIf TypeOf c Is DataGridView Then
                Continue For
            ElseIf TypeOf c Is StatusStrip Then
                Continue For
            Else
                c.Left = Convert.ToInt32((c.Left / PrevResizeX) * tmpForm.Width)
                c.Width = Convert.ToInt32((c.Width / PrevResizeX) * tmpForm.Width)

                ' Children are scaled by the form's width ratio, not their container's, which
                ' lines up because the container itself has just been scaled by that same ratio.
                If (c.HasChildren) Then
                    '调用自身
                    SubAutoControls(c, PrevResizeX, tmpForm.Width)
                End If
            End If
        Next

        ' Storing the new width makes the next Resize scale from this size, since control
        ' positions now already reflect it.
        PrevResizeX = tmpForm.Size.Width
    End Sub

    Private Sub SubAutoControls(ByRef container As Control, _
                                ByVal PrevResizeX As Double, _
                                ByVal leWith As Double)
        ' 窗體縮放函數,
        ' container  : 被縮放的容器類型控件對象
        ' PrevResizeX  : 窗體的長 
        ' leWith  : 窗體現寬
        On Error Resume Next
        Dim c As Control = Nothing
        '-------- 初始化各控件 ----------
        For Each c In container.Controls
            ' Nested controls skip menus, tool strips and grids, but unlike the top level, a
            ' StatusStrip inside a container is scaled.
            If TypeOf c Is MenuStrip Then
                Continue For
            ElseIf TypeOf c Is ToolStrip Then
                Continue For
            ElseIf TypeOf c Is DataGridView Then
                Continue For
            Else
                c.Left = Convert.ToInt32(c.Left / PrevResizeX * leWith)
                c.Width = Convert.ToInt32(c.Width / PrevResizeX * leWith)

                If (c.HasChildren) Then
                    '調用自身
                    SubAutoControls(c, PrevResizeX, leWith)
                End If
            End If
        Next
    End Sub
    '-------------------------------------------
    Sub SubAutoFromX(ByRef tmpForm As Form, _
                     ByRef PrevResizeX As Long, ByRef PrevResizeY As Long)
        ' 窗體縮放函數,在Form的Resize事件中調用 
        ' tmpForm  : 被縮放的窗體對象
        ' PrevResizeX  : 窗體的長 
        ' PrevResizeY  : 窗體的寬 
        ' 必須將窗體 FormBorderStyle 設為 2 - Sizable
        On Error Resume Next
        Dim c As Control
        '-------- 初始化各控件 ----------
        If PrevResizeX = 0 Then
            ' Both baselines are recorded together, but only PrevResizeX is tested, so a non-zero
            ' X is taken to mean Y is also set.
            PrevResizeX = tmpForm.Size.Width
            PrevResizeY = tmpForm.Size.Height
            Exit Sub
        End If

        For Each c In tmpForm.Controls
            If TypeOf c Is MenuStrip Then
                Continue For
            ElseIf TypeOf c Is ToolStrip Then
                Continue For
            ElseIf TypeOf c Is DataGridView Then
                Continue For
            ElseIf TypeOf c Is StatusStrip Then
                Continue For
            Else
                c.Left = Convert.ToInt32((c.Left / PrevResizeX) * tmpForm.Width)
                c.Width = Convert.ToInt32((c.Width / PrevResizeX) * tmpForm.Width)
                ' Vertical geometry uses the height ratio on its own, so a form stretched only
                ' sideways leaves Top and Height unchanged.
                c.Top = Convert.ToInt32((c.Top / PrevResizeY) * tmpForm.Height)
                c.Height = Convert.ToInt32((c.Height / PrevResizeY) * tmpForm.Height)

                If (c.HasChildren) Then
                    SubAutoControls(c, _
                                    PrevResizeX, tmpForm.Width, _
                                    PrevResizeY, tmpForm.Height)
                End If
            End If

        Next
        PrevResizeX = tmpForm.Size.Width
        PrevResizeY = tmpForm.Size.Height
    End Sub

    Private Sub SubAutoControls(ByRef container As Control, _
                                ByVal PrevResizeX As Double, _
                                ByVal leWith As Double, _
                                ByVal PrevResizeY As Double, _
                                ByVal leHeight As Double)
        ' 窗體縮放函數,
        ' container  : 被縮放的容器類型控件對象
        ' PrevResizeX  : 窗體的長 
        ' leWith  : 窗體現寬
        ' PrevResizeY  : 窗體的寬 
        ' leHeight  : 窗體現高
        On Error Resume Next
        Dim c As Control = Nothing

        '-------- 初始化各控件 ----------
        For Each c In container.Controls
            If TypeOf c Is MenuStrip Then
                Continue For
            ElseIf TypeOf c Is ToolStrip Then
                Continue For
            ElseIf TypeOf c Is DataGridView Then
                Continue For
            Else
                c.Left = Convert.ToInt32(c.Left / PrevResizeX * leWith)
                c.Width = Convert.ToInt32(c.Width / PrevResizeX * leWith)
                c.Top = Convert.ToInt32(c.Top / PrevResizeY * leHeight)
                c.Height = Convert.ToInt32(c.Height / PrevResizeY * leHeight)

                If (c.HasChildren) Then
                    '調用自身
                    SubAutoControls(c, PrevResizeX, leWith, PrevResizeY, leHeight)
                End If
            End If

        Next
    End Sub
    '--------------------------------------------------
    Public Sub SetFontSize(ByVal c As Control)
        ' Only the controls inside c change, never c itself. A value of 96 to 101 keeps the
        ' designed fonts, 102 to 107 sets 9.75 points, and 108 to 999 sets 9, keeping font family
        ' and style.
        Select Case Pudpi
            Case 96 To 101
                Exit Sub
            Case 102 To 107
                Dim le As Control
                For Each le In c.Controls
                    ' A PictureBox and everything inside it are skipped; every other control is
                    ' resized and then recursed into, so its nested children get the same size.
                    If TypeOf le Is PictureBox Then
                        Continue For
                    Else
                        le.Font = New System.Drawing.Font(le.Font.FontFamily, 9.75, le.Font.Style)

                        SetFontSize(le)
                    End If
                Next
            Case 108 To 999
                Dim le As Control
                For Each le In c.Controls
                    If TypeOf le Is PictureBox Then
                        Continue For
                    Else
                        le.Font = New System.Drawing.Font(le.Font.FontFamily, 9, le.Font.Style)
                        SetFontSize(le)
                    End If
                Next
        End Select
    End Sub
    '----------------------------
    Function fw(ByVal cTextTW As String) As String
        Dim cTextCN As String
        Dim puTwCn As New EZTSlogic.Bislogic
        Try
            ' Text is converted only when PuC153 is "A": the term substitutions in T_C run first
            ' and their output goes to pu_twcn. Any other value returns the input unchanged.
            Select Case PuC153
                Case "A"
                    cTextTW = T_C(cTextTW)
                    cTextCN = puTwCn.pu_twcn(cTextTW)
                Case Else
                    cTextCN = cTextTW
            End Select

        Catch ex As Exception
            ' cTextTW already holds the T_C result, so a failure inside pu_twcn still returns the
            ' substituted text.
            cTextCN = cTextTW
        End Try

        Return cTextCN
    End Function

    Function T_C(ByVal cTextTW As String) As String
        ' The replacements run left to right, so order matters. "點擊滑鼠2下" is replaced before "滑鼠",
        ' and "連接" becomes "通路" before "連線" becomes "連接", so the newly produced "連接" is left
        ' alone.
        cTextTW = cTextTW.Replace("網路", "網絡").Replace("電腦", "計算機").Replace("程式", "程序").Replace("資料庫", "數據庫")
        cTextTW = cTextTW.Replace("軟體", "軟件").Replace("硬體", "硬件").Replace("防毒", "殺毒").Replace("登入", "登錄")
        cTextTW = cTextTW.Replace("螢幕", "螢屏").Replace("當機", "死機").Replace("列印", "打印").Replace("登出", "註銷")
        cTextTW = cTextTW.Replace("記憶體", "內存").Replace("預設", "默認").Replace("桌面", "壁紙").Replace("伺服器", "服務器")
        cTextTW = cTextTW.Replace("視窗", "窗口").Replace("連接", "通路").Replace("磁碟機", "磁盤").Replace("檔案", "文件")
        cTextTW = cTextTW.Replace("硬碟", "硬盤").Replace("圖示", "圖標").Replace("進階", "高級").Replace("互動", "交互")
        cTextTW = cTextTW.Replace("稽核", "審核").Replace("重新開機", "重新啟動").Replace("反應", "反饋").Replace("線上", "在線")
        cTextTW = cTextTW.Replace("連結", "鍵結").Replace("主機", "服務器").Replace("設定", "設置").Replace("元件", "組件")
        cTextTW = cTextTW.Replace("作業系統", "操作系統").Replace("晶片", "芯片").Replace("連線", "連接").Replace("合約", "合同")
        cTextTW = cTextTW.Replace("點擊二下", "雙擊").Replace("點擊滑鼠2下", "鼠標雙擊").Replace("滑鼠", "鼠標")
        cTextTW = cTextTW.Replace("工作列", "任務欄").Replace("用戶端", "客戶端").Replace("展示", "演示").Replace("字型", "字體")
        cTextTW = cTextTW.Replace("送出", "提交").Replace("支援", "支持").Replace("關聯", "聯動")
        cTextTW = cTextTW.Replace("檢視", "查看").Replace("資訊", "信息").Replace("行動電話", "移動電話")
        cTextTW = cTextTW.Replace("西元", "公元").Replace("行銷", "營銷").Replace("需求", "訴求")
        cTextTW = cTextTW.Replace("信箱", "郵箱").Replace("封鎖", "阻止").Replace("促銷", "擴銷")

        Return cTextTW
    End Function
    '-------------------------------
    Function fw_gridhand(ByRef objdgv As System.Windows.Forms.DataGridView) As Boolean
        Dim nX As Integer
        Try
            ' Tag serves as a done marker. An empty or unset Tag triggers conversion and then "1"
            ' is stored, so a second call on the same grid does not convert the headers twice.
            If objdgv.Tag = "" Then
                For nX = 0 To objdgv.ColumnCount - 1
                    objdgv.Columns(nX).HeaderText = fw(objdgv.Columns(nX).HeaderText)
                Next
                objdgv.Tag = "1"
            End If
        Catch ex As Exception
            ' If any exception occurs during the loop, the result is False; headers already
            ' converted stay converted, and Tag remains unset.
            Return False

        End Try

        Return True
    End Function

End Module
