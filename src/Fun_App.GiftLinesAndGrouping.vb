' Turns one row of a pairing-discount table into an order line, or merges and rebinds existing
' lines. The two comp_add_set routines convert the row's price by an exchange rate, write a
' description line and insert the new line at the top of the target table. mydt2_new seeds an
' empty line table with one default line. subGroupDT merges matching lines of mydt3, re-sorts them
' by C13, replaces the caller's table, rebinds DataGridView2 and reloads each row's picture. The B
' routine and subGroupDT both read pictures from Image\Item under Apppath, named by the item code.
Imports System.IO
Imports BRASANOR.clsColor
Partial Module Fun_App
    Private Sub comp_add_set_D(ByRef mydt2 As DataTable, ByRef tbx As DataTable, ByVal xj As Integer, ByRef ComboC05 As ComboBox, ByVal bydec匯率 As Decimal)
        ' The converted price is written back into tbx itself, so every later read of price1 in
        ' this routine sees it, and a second call on the same row would divide again. Example:
        ' price1 120 at rate 30 becomes 4, rounded by RoundS to PuC748.
        If bydec匯率 <> 1 Then '第一筆金額調整匯率
            tbx.Rows(xj)("price1") = RoundS(tbx.Rows(xj)("price1") / bydec匯率, PuC748)
        End If
        Dim RowNew As DataRow = mydt2.NewRow
        RowNew("G1D") = "DL"
        RowNew("C01") = tbx.Rows(xj)("proid")
        RowNew("C01Name") = tbx.Rows(xj)("C01name").ToString.Trim
        RowNew("C02") = tbx.Rows(xj)("price1")
        ' Line amount is converted unit price times count1: price 4 with count1 "3" gives 12.
        ' count1 is trimmed text and must parse as a number, or CDbl throws.
        RowNew("C03") = CDbl(tbx.Rows(xj)("price1")) * CDbl(tbx.Rows(xj)("count1").ToString.Trim)
        RowNew("C07") = 100
        RowNew("C09") = ""
        RowNew("C10") = "" '其他要說明的部分
        RowNew("C15") = ""
        RowNew("C17") = ""
        RowNew("C04") = ComboC05.SelectedValue
        RowNew("C04Name") = ComboC05.Text
        ' A zero converted price picks the pub_贈品 label and leaves out the add-on price. Any other
        ' price picks pub_加購品 and appends that price. Both forms show compname and the original
        ' price oprice1.
        RowNew("C18") = IIf(CDBL_X(tbx.Rows(xj)("price1")) = 0, pub_贈品 & ":", pub_加購品 & ":") & tbx.Rows(xj)("C01name").ToString.Trim & "[" & pub_配對折扣 & ":" & tbx.Rows(xj)("compname").ToString.Trim & "]" & fw("原單價:") & FormatRound(tbx.Rows(xj)("oprice1"), False) & " " & IIf(CDBL_X(tbx.Rows(xj)("price1")) = 0, "", fw("加購價:") & FormatRound(tbx.Rows(xj)("price1"), False))
        RowNew("C19") = ""
        RowNew("C20") = ctime4(0)
        RowNew("C21") = tbx.Rows(xj)("oprice1")
        RowNew("C22") = tbx.Rows(xj)("count1").ToString.Trim
        RowNew("C23") = 1
        RowNew("A03") = 0
        RowNew("G1Flag") = ""
        RowNew("DefAmt") = tbx.Rows(xj)("price1")
        ' InsertAt 0 puts the new line first instead of appending it.
        mydt2.Rows.InsertAt(RowNew, 0)
    End Sub
    Private Sub comp_add_set_B(ByRef mydt3 As DataTable, ByRef tbx As DataTable, ByVal xj As Integer, ByRef ComboC05 As ComboBox, ByRef DataGridView2 As DataGridView, ByRef ItemColImage As Integer, ByVal bydec匯率 As Decimal)
        ' Same in-place conversion as the D routine, so tbx's price1 is changed for any later
        ' caller too.
        If bydec匯率 <> 1 Then '第一筆金額調整匯率
            tbx.Rows(xj)("price1") = RoundS(tbx.Rows(xj)("price1") / bydec匯率, PuC748)
        End If
        Dim RowNew As DataRow = mydt3.NewRow
        RowNew("G2D") = "DL"
        RowNew("G2Image") = Nothing
        RowNew("C01") = tbx.Rows(xj)("proid").ToString.Trim
        RowNew("C01Name") = tbx.Rows(xj)("C01name").ToString.Trim
        RowNew("C02") = tbx.Rows(xj)("count1").ToString.Trim
        RowNew("Unit") = tbx.Rows(xj)("Unit").ToString.Trim
        RowNew("C03") = tbx.Rows(xj)("price1")
        ' C04 is the amount here, while C02 holds the quantity. Example: price 4 times count1 3
        ' gives 12.
        RowNew("C04") = CDbl(tbx.Rows(xj)("price1")) * CDbl(tbx.Rows(xj)("count1"))
        RowNew("C06") = 100 '贈品的賣價(以百分比如80)
        RowNew("C07") = "" '贈品於單頭金額扣除
        RowNew("C08") = "" '其他要說明的部分
        RowNew("C10") = ""
        RowNew("C05") = ComboC05.SelectedValue
        RowNew("C05Name") = ComboC05.Text
        RowNew("kindid") = tbx.Rows(xj)("kindid")
        RowNew("staffp") = tbx.Rows(xj)("staffp")
        RowNew("C11") = IIf(CDBL_X(tbx.Rows(xj)("price1")) = 0, pub_贈品 & ":", pub_加購品 & ":") & tbx.Rows(xj)("C01name").ToString.Trim & "[" & pub_配對折扣 & ":" & tbx.Rows(xj)("compname").ToString.Trim & "]" & fw("原單價:") & FormatRound(tbx.Rows(xj)("oprice1"), False) & " " & IIf(CDBL_X(tbx.Rows(xj)("price1")) = 0, "", fw("加購價:") & FormatRound(tbx.Rows(xj)("price1"), False))
        RowNew("C12") = ""
        RowNew("C13") = ctime4(0)
        RowNew("C14") = 0
        RowNew("C15") = 0
        RowNew("C16") = 1
        RowNew("A03") = 0
        RowNew("G2Flag") = ""
        RowNew("C17") = ""
        RowNew("C17List") = "" '供應商顏色尺吋對照
        RowNew("inv") = tbx.Rows(xj)("qty")       '庫存數量
        RowNew("ord") = tbx.Rows(xj)("ord")       '訂單可交量
        RowNew("pur") = tbx.Rows(xj)("pur")       '採購中可交量
        ' Unlike the D routine, DefAmt keeps the unconverted original price oprice1, not the
        ' converted price1.
        RowNew("DefAmt") = tbx.Rows(xj)("oprice1")

        RowNew("C19") = ""
        RowNew("C20") = ""
        RowNew("C21") = ""
        RowNew("C22") = ""
        RowNew("C23") = ""
        RowNew("C24") = 0
        RowNew("C25") = 0
        mydt3.Rows.InsertAt(RowNew, 0)

        ' Picture row 0 matches the inserted row only while DataGridView2 shows mydt3 in table
        ' order.
        If PubItemImageShow Then
            ' The file name is "Item" plus the item code, with no extension. A missing file falls
            ' back to the NotImages resource.
            Dim pic_path As Object = Apppath & "\Image\Item" & mydt3.Rows(0)("C01")
            If My.Computer.FileSystem.FileExists(pic_path) Then
                ' The file is read fully into a byte array and decoded from a MemoryStream, so the
                ' image does not hold the file open.
                Dim bytes As Byte() = My.Computer.FileSystem.ReadAllBytes(pic_path)
                Dim bms As New MemoryStream(bytes)
                DataGridView2.Rows(0).Cells(ItemColImage).Value = Image.FromStream(bms)
            Else
                DataGridView2.Rows(0).Cells(ItemColImage).Value = My.Resources.NotImages
            End If
        End If
    End Sub

    Public Sub mydt2_new(ByRef mydt2 As DataTable)
        ' Only an empty table is seeded. Any existing line makes this a no-op, so repeated calls
        ' add at most one row.
        If mydt2.Rows.Count > 0 Then Exit Sub
        Dim RowNew As DataRow = mydt2.NewRow
        RowNew("G1D") = "DL"
        RowNew("C01") = ""
        RowNew("C01Name") = ""
        RowNew("C02") = 0
        RowNew("C03") = 0
        RowNew("C07") = 100 '預設100% 不給顯收的設定   
        RowNew("C09") = "" '預設空白 不給顯收的設定     
        RowNew("C10") = "" '其他要說明的部分  
        RowNew("C15") = ""
        RowNew("C15Name") = ""
        RowNew("C17") = ""
        RowNew("C04") = ""
        RowNew("C04Name") = ""
        RowNew("C18") = ""
        RowNew("C19") = ""
        ' C20 gets the same ctime4(0) value that the comp_add_set routines stamp on new lines.
        RowNew("C20") = ctime4(0)
        RowNew("C21") = 0 '成本
        RowNew("C22") = 1 '數量 
        RowNew("C23") = 0 '贈品數量
        RowNew("A03") = 0
        RowNew("G1Flag") = ""
        RowNew("DefAmt") = 0
        mydt2.Rows.Add(RowNew)
    End Sub
    Public Sub subGroupDT(ByRef mydt3 As DataTable, ByRef DataGridView2 As DataGridView, ByVal ItemColImage As Integer)
        Dim mydt As New DataTable
        ' cls_c01name runs on mydt3 first, so the grouping keys read the table as that call leaves
        ' it.
        cls_c01name(mydt3)

        ' Copy followed by Clear gives an empty table with mydt3's columns and types, ready to
        ' collect the merged rows.
        mydt = mydt3.Copy
        mydt.Rows.Clear()

        ' Rows that agree on every key column, compared as text, collapse into one line. C02, C04
        ' and A03 are summed, C13 keeps its smallest value, and inv, ord and pur take the maximum
        ' rather than a sum. Example: two lines of one item with C02 2 and 3 and C04 200 and 300
        ' become one line with C02 5 and C04 500, but any differing key such as C03 or C11 keeps
        ' them apart. Values that CDbl or CLng cannot convert throw when the query runs.
        Dim mydt_temp As Object = From myrow As DataRow In mydt3.Rows
                        Group By G2D = myrow("G2D").ToString,
                                 C01 = myrow("C01").ToString,
                                 C01Name = myrow("C01Name").ToString,
                                 Unit = myrow("Unit").ToString,
                                 C03 = myrow("C03").ToString,
                                 C06 = myrow("C06").ToString,
                                 C07 = myrow("C07").ToString,
                                 C08 = myrow("C08").ToString,
                                 C10 = myrow("C10").ToString,
                                 C05 = myrow("C05").ToString,
                                 C05Name = myrow("C05Name").ToString,
                                 kindid = myrow("kindid").ToString,
                                 staffp = myrow("staffp").ToString,
                                 C11 = myrow("C11").ToString,
                                 C12 = myrow("C12").ToString,
                                 C14 = myrow("C14").ToString,
                                 C15 = myrow("C15").ToString,
                                 C16 = myrow("C16").ToString,
                                 G2Flag = myrow("G2Flag").ToString,
                                 C17 = myrow("C17").ToString,
                                 C17List = myrow("C17List").ToString,
                                 DefAmt = myrow("DefAmt").ToString,
                                 C19 = myrow("C19").ToString,
                                 C20 = myrow("C20").ToString,
                                 C21 = myrow("C21").ToString,
                                 C22 = myrow("C22").ToString,
                                 C23 = myrow("C23").ToString,
                                 C24 = myrow("C24").ToString,
                                 C25 = myrow("C25").ToString
                        Into myrowline = Group,
                             C02 = Sum(CDbl(myrow("C02"))),
                             C04 = Sum(CDbl(myrow("C04"))),
                             C13 = Min(CLng(myrow("C13"))),
                             A03 = Sum(CDbl(myrow("A03"))),
                             inv = Max(CDbl(myrow("inv"))),
                             ord = Max(CDbl(myrow("ord"))),
                             pur = Max(CDbl(myrow("pur")))
                        Select G2D,
                               C01,
                               C01Name,
                               C02,
                               Unit,
                               C03,
                               C04,
                               C06,
                               C07,
                               C08,
                               C10,
                               C05,
                               C05Name,
                               kindid,
                               staffp,
                               C11,
                               C12,
                               C13,
                               C14,
                               C15,
                               C16,
                               G2Flag,
                               A03,
                               C17,
                               C17List,
                               inv,
                               ord,
                               pur,
                               DefAmt,
                               C19,
                               C20,
                               C21,
                               C22,
                               C23,
                               C24,
                               C25
                        Order By C13


        ' The query is held as Object, so it executes here on enumeration and each member below is
        ' read late-bound by name.
        For Each myrow2 As Object In mydt_temp
            Dim mydtrow2 As DataRow = mydt.NewRow

            mydtrow2("G2D") = myrow2.G2D
            ' Pictures are not part of the grouping; the cells are refilled after the grid is
            ' rebound.
            mydtrow2("G2Image") = Nothing
            mydtrow2("C01") = myrow2.C01
            mydtrow2("C01Name") = myrow2.C01Name
            mydtrow2("C02") = myrow2.C02
            mydtrow2("Unit") = myrow2.Unit
            mydtrow2("C03") = myrow2.C03
            mydtrow2("C04") = myrow2.C04
            mydtrow2("C06") = myrow2.C06
            mydtrow2("C07") = myrow2.C07
            mydtrow2("C08") = myrow2.C08
            mydtrow2("C10") = myrow2.C10
            mydtrow2("C05") = myrow2.C05
            mydtrow2("C05Name") = myrow2.C05Name
            mydtrow2("kindid") = myrow2.kindid
            mydtrow2("staffp") = myrow2.staffp
            mydtrow2("C11") = myrow2.C11
            mydtrow2("C12") = myrow2.C12
            mydtrow2("C13") = myrow2.C13
            mydtrow2("C14") = myrow2.C14
            mydtrow2("C15") = myrow2.C15
            mydtrow2("C16") = myrow2.C16
            mydtrow2("G2Flag") = myrow2.G2Flag
            mydtrow2("A03") = myrow2.A03
            mydtrow2("C17") = myrow2.C17
            mydtrow2("C17List") = myrow2.C17List
            mydtrow2("inv") = myrow2.inv
            mydtrow2("ord") = myrow2.ord
            mydtrow2("pur") = myrow2.pur
            mydtrow2("DefAmt") = myrow2.DefAmt
            mydtrow2("C19") = myrow2.C19
            mydtrow2("C20") = myrow2.C20
            mydtrow2("C21") = myrow2.C21
            mydtrow2("C22") = myrow2.C22
            mydtrow2("C23") = myrow2.C23
            mydtrow2("C24") = myrow2.C24
            mydtrow2("C25") = myrow2.C25

            ' Each merged group becomes exactly one row, in ascending C13 order from the query.
            mydt.Rows.Add(mydtrow2)
        Next
        ' Ties on C13 are broken by C12 descending. ToTable materializes that order, so mydt3's
        ' row indexes match the grid's.
        mydt.DefaultView.Sort = "C13,C12 DESC"

        ' Because mydt3 is ByRef, the caller's variable now refers to this new sorted table, not
        ' the one passed in.
        mydt3 = mydt.DefaultView.ToTable.Copy

        ' Assigning DataSource rebuilds the grid rows, which is why pictures are set afterwards by
        ' row index.
        DataGridView2.DataSource = mydt3
        DataGridView2.Refresh()

        '還原照片
        For i As Integer = 0 To mydt3.Rows.Count - 1
            ' The flag is checked for each row. When it is off, the loop leaves every picture cell
            ' empty.
            If PubItemImageShow Then
                Dim pic_path As Object = Apppath & "\Image\Item" & mydt3.Rows(i)("C01")
                If My.Computer.FileSystem.FileExists(pic_path) Then
                    Dim bytes As Byte() = My.Computer.FileSystem.ReadAllBytes(pic_path)
                    Dim bms As New MemoryStream(bytes)
                    ' Same read-into-memory decode as the B routine, so the image does not hold
                    ' the file open; missing files get NotImages.
                    DataGridView2.Rows(i).Cells(ItemColImage).Value = Image.FromStream(bms)
                Else
                    DataGridView2.Rows(i).Cells(ItemColImage).Value = My.Resources.NotImages
                End If
            End If
        Next
    End Sub

End Module
