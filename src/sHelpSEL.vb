''' <summary>
''' Shows a modal pick list for one of two lookups, chosen by the code passed to gHelp, and returns
''' the picked row to the caller. gHelp hands the code to a loader that fills mydt from the
''' database, keys it, and copies it to mydtShow for the grid. The loader also returns captions,
''' alignments, number flags and visibility, which gHelp applies to the columns. Typing in TxtA01
''' filters mydtShow's view, and a double-click finds the same row in mydt by key, moves myRS there
''' and closes. gHelp then copies that row into aRet and disposes the form, so each instance serves
''' one call.
''' </summary>
Public Class sHelpSEL
    ''' <summary>
    ''' Set True only by a double-click on a data row; gHelp reads it after ShowDialog to decide
    ''' whether aRet is filled and what to return.
    ''' </summary>
    Dim lReturn As Boolean
    Dim aReturn() As String
    ''' <summary>
    ''' Full, unfiltered result keyed by its primary key; myRS is bound to it, so the value returned
    ''' to the caller comes from here, not from the filtered grid copy.
    ''' </summary>
    Dim mydt As New DataTable
    Dim mydtShow As New DataTable

    ''' <summary>
    ''' Kept so the event handlers, which run after gHelp has returned into ShowDialog, know which
    ''' lookup is open.
    ''' </summary>
    Dim mycIn As String
    Dim myInFromName As String
    Dim mycData1 As String, mycData2 As String
    Dim mycData3 As String, mycData4 As String

    Public Sub New()
        InitializeComponent()
        ' Mono rebinds a grid when its window is made and rebuilds the generated columns, which would
        ' drop the captions, formats and hidden columns gHelp sets before ShowDialog; so it is made here.
        Dim hWnd As IntPtr = DataGridView1.Handle
    End Sub

    '要帶出，又不要顯示的欄位.
    Private Sub sHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon() '重設 Icon
        ' When Fun_Days.titletype is set, the form name is shown in brackets before the title.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & Me.Text
        Fun_frmAuto.SetFontSize(Me)
        Fun_Days.ms_ttf(Me, "微軟正黑體")
        TxtA01.BackColor = UnLockColor
    End Sub

    Public Function gHelp(ByVal cIn As String, ByVal byFromName As String, ByRef aRet() As String _
                          , Optional ByVal cData1 As String = "" _
                          , Optional ByVal cData2 As String = "" _
                          , Optional ByVal cData3 As String = "" _
                          , Optional ByVal cData4 As String = "") As Boolean

        '要下的 Remark；後第二個參數 表示從那一支程式傳入的(只有用在不同的程式會顯示那不同的KEY值).
        '要顯示的欄位：欄位名稱、寬度、小數位數；要比對的欄位.
        Dim cFname() As String = Nothing
        Dim sGrFldAlign() As String = Nothing
        Dim lGrFldNumeric() As Boolean = Nothing
        Dim lGrFldVisible() As Boolean = Nothing
        Dim iVisibleColumNum As Integer = 0

        ' Reset on every call so a closed dialog without a double-click returns False and leaves
        ' aRet unchanged.
        lReturn = False
        mycIn = cIn
        mycData1 = cData1
        mycData2 = cData2
        mycData3 = cData3
        mycData4 = cData4

        Try
            Select Case UCase(cIn)
                Case UCase("TBB009AC")
                    sHelpSelTBB009AC(byFromName, cFname, sGrFldAlign, lGrFldNumeric, lGrFldVisible _
                                    , cData1, cData2, cData3, cData4)
                Case "TBA103" '選擇物流方式.
                    sHelpSelTBA103(byFromName, cFname, sGrFldAlign, lGrFldNumeric, lGrFldVisible _
                                   , cData1, cData2, cData3, cData4)
                ' An unknown code raises an error, which the Catch below reports; gHelp then
                ' returns False.
                Case Else
                    Err.Description = "開發人員注意，參數送錯!!"
                    Err.Raise(1)
            End Select

            '--------------------------------------------------------------------
            'grid的css及相關設定. 
            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor '不失焦點的顏色設定
            DataGridView1.Width = Me.Width - 10
            ' The grid fills the space below LabMsg1 with a 35 margin; for example a form 400 high
            ' with LabMsg1 at top 30, height 20 gives 400 - 50 - 35 = 315.
            DataGridView1.Height = Me.Height - (LabMsg1.Top + LabMsg1.Height) - 35
            With Me.DataGridView1

                .RowHeadersWidth = 25
                ' Columns are matched to the loader's arrays by position, so each array must have
                ' one entry per column the query returns, in query order.
                For i As Integer = 0 To cFname.Length - 1
                    .Columns(i).HeaderText = cFname(i)
                    .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    ' cStype arrives here as sGrFldAlign and holds alignment codes L, R or C; a
                    ' blank entry keeps the grid's default alignment.
                    If Trim(sGrFldAlign(i) & "") <> "" Then
                        Select Case Trim(sGrFldAlign(i) & "")
                            Case "L"
                                .Columns(i).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
                            Case "R"
                                .Columns(i).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
                            Case "C"
                                .Columns(i).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
                            Case Else
                                .Columns(i).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
                        End Select
                    End If

                    ' 會計數 .
                    If lGrFldNumeric(i) = True Then
                        ' Only columns flagged as numeric get the shared PubNumericGrid format;
                        ' for TBA103 these are the two fee columns.
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                    End If

                    ' 可視欄位 .
                    .Columns(i).Visible = lGrFldVisible(i)
                    If lGrFldVisible(i) = True Then iVisibleColumNum += 1
                Next

                ' 只有一格.
                If iVisibleColumNum = 1 Then
                    ' With a single visible column, its width is set to the grid width less 50 so
                    ' it spans the grid; for TBB009AC only the name column is visible, so
                    ' Array.IndexOf finds index 1.
                    .Columns(Array.IndexOf(lGrFldVisible, True)).Width = (DataGridView1.Width - 50)
                End If

                '(20150813)加上SQL欄位標示.
                Fun_frmAuto.fw_gridhand(DataGridView1)
            End With

            '---------------------------------
            ShowDialog()

            '開始顯示主檔.
            If lReturn = True Then
                ' aRet gets one slot per column of mydt, not per visible column: three for
                ' TBB009AC (A01, C01, C02), six for TBA103, so hidden columns are still returned.
                ReDim aRet(mydt.Columns.Count - 1)
                For i As Integer = 0 To UBound(aRet)
                    ' Appending "" turns a null cell into an empty string.
                    aRet(i) = myRS.Current(i) & ""
                Next
            End If

        Catch ex As Exception
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Disposing the form here means the same instance cannot be shown again; the caller
            ' needs a new sHelpSEL for each lookup.
            mydt.Dispose()
            Me.Dispose()
        End Try
        Return lReturn
    End Function


    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim tA01 As String
        Dim tC01 As String
        ' A double-click on the header row (index -1) selects nothing, but the form still closes
        ' below with lReturn unchanged.
        If Not e.RowIndex < 0 Then

            '定位資料庫.
            Select Case mycIn.ToUpper
                Case "TBB009AC".ToUpper
                    tA01 = DataGridView1.Item(0, e.RowIndex).Value & ""
                    ' The key is read from the grid's copy and looked up in mydt, whose primary
                    ' key A01 makes Rows.Find work; the row's index there becomes myRS's position.
                    myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(tA01))
                    lReturn = True
                Case "TBA103".ToUpper
                    tA01 = DataGridView1.Item(0, e.RowIndex).Value & ""
                    tC01 = DataGridView1.Item(1, e.RowIndex).Value & ""
                    ' Column 1 holds A02, so this two-value Find matches the A01 plus A02 key set
                    ' by the TBA103 loader.
                    myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(New Object() {tA01, tC01}))
                    lReturn = True
                Case Else
                    tA01 = DataGridView1.Item(0, e.RowIndex).Value & ""
                    myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(tA01))
                    lReturn = True
            End Select
        End If

        ' Closing ends ShowDialog and hands control back to gHelp.
        Me.Close()
    End Sub

    Private Sub TxtA01_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtA01.KeyUp
        Try
            Select Case mycIn.ToUpper
                Case "TBB009AC".ToUpper '方式參照.
                    If TxtA01.Text.Trim <> "" Then
                        ' A prefix match on the name column; single quotes are doubled so a name
                        ' such as O'Neil stays a valid filter string.
                        mydtShow.DefaultView.RowFilter = "C01 LIKE'" & TxtA01.Text.Replace("'", "''") & "%'"
                    Else
                        mydtShow.DefaultView.RowFilter = ""
                    End If
                Case "TBA103".ToUpper '物流檔帶出.
                    ' The blank test trims the text, but the filter pattern uses the text as
                    ' typed, leading spaces included.
                    If TxtA01.Text.Trim <> "" Then
                        ' Typing AB keeps rows whose carrier code, carrier name or freight name
                        ' starts with AB.
                        mydtShow.DefaultView.RowFilter = "A01 LIKE'" & TxtA01.Text.Replace("'", "''") _
                            & "%'  OR C01 LIKE'" & TxtA01.Text.Replace("'", "''") _
                            & "%' OR BC01 LIKE'" & TxtA01.Text.Replace("'", "''") & "%'"
                    Else
                        mydtShow.DefaultView.RowFilter = ""
                    End If
                Case Else
                    Fun_Days.MsgBox_fw("開發人員注意，漏寫(條件)處理!!", MsgBoxStyle.OkOnly, "")
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Function sHelpSelTBB009AC( _
                        ByVal byFromName As String _
                        , ByRef cFname() As String _
                        , ByRef cStype() As String _
                        , ByRef leNumeric() As Boolean _
                        , ByRef leVisible() As Boolean _
                        , Optional ByVal cData1 As String = "" _
                        , Optional ByVal cData2 As String = "" _
                        , Optional ByVal cData3 As String = "" _
                        , Optional ByVal cData4 As String = ""
                    ) As Boolean
        ' Clears the tables left from any earlier fill before this lookup loads.
        mydt.Clear()
        mydtShow.Clear()
        Dim cSql As String = ""

        Try
            Me.Text = Fun_frmAuto.fw("收款方式")
            Me.LabMsg2.Text = Fun_frmAuto.fw("(方式名稱)")
            ' Three entries, matching the three columns A01, C01, C02 selected below.
            ReDim cFname(2) : ReDim cStype(2)
            ReDim leNumeric(2) : ReDim leVisible(2)

            cFname(0) = "方式代號" : cStype(0) = "L" : leNumeric(0) = False : leVisible(0) = False
            cFname(1) = "方式名稱" : cStype(1) = "L" : leNumeric(1) = False : leVisible(1) = True
            cFname(2) = "自動沖帳" : cStype(2) = "L" : leNumeric(2) = False : leVisible(2) = False

            cSql = " select A01,C01,C02 from TBB009AC "
            ' The two codes in PubAR儲值抵扣 and PubAR多種支付 are always left out of the list.
            cSql &= String.Format(" where A01 not in({0},{1})", SqlInsert(PubAR儲值抵扣, False), SqlInsert(PubAR多種支付, False))
            ' A non-blank cData1 removes one more code, with its quotes doubled for the SQL
            ' string.
            If cData1.Trim <> "" Then
                cSql &= String.Format(" and A01<>'{0}'", cData1.Replace("'", "''"))
            End If
            cSql &= " order by A01"
            AdoConn1.objCmd.CommandText = cSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ' Needed by the double-click handler, which finds the picked row in mydt by this key.
            mydt.PrimaryKey = {mydt.Columns("A01")} '設定主鍵值.
            ' mydt stays unfiltered for myRS; the grid is bound to the copy, whose default view
            ' the key filter narrows.
            mydtShow = mydt.Copy 'View只能撈取既有資料表的資料，所以用Copy複製一個資料表.
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            DataGridView1.DataSource = mydtShow

        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            Return False
        End Try
        Return True
    End Function

    Private Function sHelpSelTBA103( _
                        ByVal byFromName As String _
                        , ByRef cFname() As String _
                        , ByRef cStype() As String _
                        , ByRef leNumeric() As Boolean _
                        , ByRef leVisible() As Boolean _
                        , Optional ByVal cData1 As String = "" _
                        , Optional ByVal cData2 As String = "" _
                        , Optional ByVal cData3 As String = "" _
                        , Optional ByVal cData4 As String = ""
                    ) As Boolean
        Dim cSql As String = ""

        mydt.Clear()
        mydtShow.Clear()
        Try
            Text = Fun_frmAuto.fw("物流選擇")
            LabMsg2.Text = Fun_frmAuto.fw("(物流商碼、物流、貨運)")
            ' Six entries, one for each column of the query below, in the same order.
            ReDim cFname(5) : ReDim cStype(5)
            ReDim leNumeric(5) : ReDim leVisible(5)
            cFname(0) = "物流商碼" : cStype(0) = "L" : leNumeric(0) = False : leVisible(0) = True
            cFname(1) = "貨運碼" : cStype(1) = "L" : leNumeric(1) = False : leVisible(1) = True
            cFname(2) = "物流" : cStype(2) = "L" : leNumeric(2) = False : leVisible(2) = True
            cFname(3) = "貨運" : cStype(3) = "L" : leNumeric(3) = False : leVisible(3) = True
            cFname(4) = "收取費用" : cStype(4) = "C" : leNumeric(4) = True : leVisible(4) = True
            cFname(5) = "支付物流商費用" : cStype(5) = "C" : leNumeric(5) = True : leVisible(5) = True

            cSql = "Select b.A01,b.A02,a.C01,b.C01 as BC01,b.C03,b.C02 "
            cSql &= " from TBA103 a "
            cSql &= " inner join TBA104 b on a.A01=b.A01"
            ' Only TBA103 rows with a blank C10, joined to TBA104 rows whose C06 is not 'Y', are
            ' listed.
            cSql &= " where a.C10='' and b.C06<>'Y'"
            cSql &= " order by b.A01,b.A02"

            AdoConn1.objCmd.CommandText = cSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ' A two-part key, since one A01 can have several A02 rows; the double-click handler
            ' passes both values to Find.
            mydt.PrimaryKey = {mydt.Columns("A01"), mydt.Columns("A02")} '設定主鍵值.
            mydtShow = mydt.Copy 'View只能撈取既有資料表的資料，所以用Copy複製一個資料表.
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            DataGridView1.DataSource = mydtShow

        Catch ex As Exception
            ' On a failed fill the error is shown and False returned; gHelp does not check this
            ' result.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            Return False
        End Try
        Return True
    End Function

End Class
