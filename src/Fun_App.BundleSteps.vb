' Reworks two line-item tables in place for bundle pricing. comp_set2 splits eligible multi-unit
' lines into one row per unit. comp_set3 repeatedly runs the bundle matchers over both tables and
' then adds merged gift entries. comp_set4 hands the tables to grid-grouping routines, and
' comp_set5 applies discounts or fixed prices looked up in comptb. The first table keeps quantity
' in C22, unit price in C02, amount in C03 and percentage rate in C07; the second keeps quantity
' in C02, unit price in C03, amount in C04 and rate in C06. All four functions change the tables
' they are given directly and report failure by returning False with the exception text in msgx
' instead of throwing.
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports System.Windows.Forms
Imports EZInvoice


Partial Module Fun_App

    'PS: 互斥原則
    '1.贈品不做折扣
    '2.在貨單配對比較A02=A02  時候  要不要考慮如果組別有優惠卻要考慮TB2N ， TB2, TB3N, TB3 無非類型都要當作普通的一般情況比較1234
    '3.機制,先比照 單筆單位 金額 後面2條件倍數整數判斷與相同單位0.5自動全配,
    '4.checkbox 勾選比較需要清除 comp_set1  含 勾選

    Private Function comp_set2(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef msgx As String) As Boolean
        ' Each table goes through three steps: a RowFilter snapshot of the eligible lines, removal
        ' of those same lines from the live table, then one added copy per unit of every snapshot
        ' row. For example, a line with C22 = 3, C02 = 50 and C03 = 150 becomes three lines with
        ' C22 = 1, C02 = 50 and C03 = 50. Because the tables are changed in place, an exception
        ' part-way keeps the changes already made and only returns False.
        Dim dt18 As New DataTable
        Dim dt19 As New DataTable
        Dim i2 As Integer = 0
        Dim i3 As Integer = 0
        Try
            '..................................................
            '先準備將TotalQy>1單筆要乘以數量整理成複雜
            mydt2.DefaultView.RowFilter = "C22 > 1 and C22 = Convert(C22, 'System.Int32') and (C02 * C22)  =C03 and C07=100 and Trim(IsNull(C18,''))='' and Trim(IsNull(C15,''))=''"
            ' This snapshot is taken before removal because the copies are built from it.
            ' Lines with a fractional quantity, a rate other than 100, or with C18 or C15 set keep
            ' their quantity; an empty or null note counts as not set.
            dt18 = mydt2.DefaultView.ToTable
            ' The filter is cleared so that the table's default view is not left restricted for
            ' later code that reads it.
            mydt2.DefaultView.RowFilter = ""
            ' When no line is eligible, the table is left untouched.
            If dt18.Rows.Count = 0 Then
            Else
                ' The walk goes from the last row to the first so that RemoveAt only shifts rows
                ' that were already visited.
                i2 = mydt2.Rows.Count - 1
                While i2 >= 0
                    ' This test must match the RowFilter above. A row that is removed but
                    ' missing from the snapshot is lost, and one in the snapshot but not
                    ' removed ends up duplicated. And does not short-circuit, so a null quantity,
                    ' price, amount or rate throws.
                    If Convert.ToDouble(mydt2.Rows(i2)("C22")) > 1 And CDbl(mydt2.Rows(i2)("C22")) = Int(CDbl(mydt2.Rows(i2)("C22"))) And CDbl(mydt2.Rows(i2)("C02")) * CDbl(mydt2.Rows(i2)("C22")) = CDbl(mydt2.Rows(i2)("C03")) And mydt2.Rows(i2)("C07") = 100 And mydt2.Rows(i2)("C18").ToString.Trim = "" And mydt2.Rows(i2)("C15").ToString.Trim = "" Then
                        mydt2.Rows.RemoveAt(i2)
                    End If
                    i2 -= 1
                End While

                ' Copies are added only after every removal has finished, one loop per snapshot
                ' row.
                For i2 = 0 To dt18.Rows.Count - 1
                    ' The inner loop runs C22 times; the filter guaranteed that C22 is a whole
                    ' number above 1, so Convert.ToInt32 gives the exact count.
                    For i3 = 1 To Convert.ToInt32(dt18.Rows(i2)("C22"))
                        Dim dr1 = mydt2.NewRow
                        dr1("G1D") = dt18.Rows(i2)("G1D")
                        dr1("C01") = dt18.Rows(i2)("C01")
                        dr1("C01Name") = dt18.Rows(i2)("C01Name")
                        dr1("C02") = dt18.Rows(i2)("C02")
                        ' C03 takes the unit price, not the old amount, so each single-unit copy's
                        ' amount equals its price; the rate is set to 100 and the notes C15 and
                        ' C18 carry over empty.
                        dr1("C03") = dt18.Rows(i2)("C02")
                        dr1("C07") = 100
                        dr1("C09") = dt18.Rows(i2)("C09")
                        dr1("C10") = dt18.Rows(i2)("C10")
                        dr1("C15") = dt18.Rows(i2)("C15")
                        dr1("C17") = dt18.Rows(i2)("C17")
                        dr1("C04") = dt18.Rows(i2)("C04")
                        dr1("C04Name") = dt18.Rows(i2)("C04Name")
                        dr1("C18") = dt18.Rows(i2)("C18")
                        dr1("C19") = dt18.Rows(i2)("C19")
                        dr1("C20") = dt18.Rows(i2)("C20")
                        dr1("C21") = dt18.Rows(i2)("C21")
                        dr1("C22") = 1
                        dr1("C23") = dt18.Rows(i2)("C23")
                        dr1("A03") = dt18.Rows(i2)("A03")
                        dr1("G1Flag") = dt18.Rows(i2)("G1Flag")
                        ' DefAmt is copied only when IndexOf reports that column; columns not
                        ' assigned here keep their defaults on the new row.
                        If mydt2.Columns.IndexOf("DefAmt") > 0 Then
                            dr1("DefAmt") = dt18.Rows(i2)("DefAmt")
                        End If
                        mydt2.Rows.Add(dr1)
                    Next
                Next
            End If

            ' This is the same split for mydt3, where C02 is the quantity, C03 the unit price
            ' and C04 the amount. Rows with a fractional quantity, or with C11, C10 or C17 set, keep
            ' their quantity.
            mydt3.DefaultView.RowFilter = "C02 > 1 and C02 = Convert(C02, 'System.Int32') and (C03 * C02 )=C04 and C06=100 and Trim(IsNull(C11,''))='' and Trim(IsNull(C10,''))='' and Trim(IsNull(C17,''))=''"
            dt19 = mydt3.DefaultView.ToTable
            mydt3.DefaultView.RowFilter = ""
            If dt19.Rows.Count = 0 Then
            Else
                ' This is the same backward removal as for mydt2; a null in C02, C03, C04 or C06
                ' makes this test throw as well.
                i2 = mydt3.Rows.Count - 1
                While i2 >= 0
                    If Convert.ToDouble(mydt3.Rows(i2)("C02")) > 1 And CDbl(mydt3.Rows(i2)("C02")) = Int(CDbl(mydt3.Rows(i2)("C02"))) And CDbl(mydt3.Rows(i2)("C03")) * CDbl(mydt3.Rows(i2)("C02")) = CDbl(mydt3.Rows(i2)("C04")) And mydt3.Rows(i2)("C06") = 100 And mydt3.Rows(i2)("C11").ToString.Trim = "" And mydt3.Rows(i2)("C10").ToString.Trim = "" And mydt3.Rows(i2)("C17").ToString.Trim = "" Then
                        mydt3.Rows.RemoveAt(i2)
                    End If
                    i2 -= 1
                End While

                For i2 = 0 To dt19.Rows.Count - 1
                    ' Each copy gets C02 = 1, C04 equal to the unit price C03 and C06 = 100, and
                    ' the note columns C10, C11 and C17 carry over empty.
                    For i3 = 1 To Convert.ToInt32(dt19.Rows(i2)("C02"))
                        Dim dr1 = mydt3.NewRow()
                        dr1("G2D") = dt19.Rows(i2)("G2D")
                        dr1("G2Image") = dt19.Rows(i2)("G2Image")
                        dr1("C01") = dt19.Rows(i2)("C01")
                        dr1("C01Name") = dt19.Rows(i2)("C01Name")
                        dr1("C02") = 1
                        dr1("Unit") = dt19.Rows(i2)("Unit")
                        dr1("C03") = dt19.Rows(i2)("C03")
                        dr1("C04") = dt19.Rows(i2)("C03")
                        dr1("C06") = 100

                        dr1("C07") = dt19.Rows(i2)("C07")
                        dr1("C08") = dt19.Rows(i2)("C08")
                        dr1("C10") = dt19.Rows(i2)("C10")
                        dr1("C05") = dt19.Rows(i2)("C05")
                        dr1("C05Name") = dt19.Rows(i2)("C05Name")
                        dr1("kindid") = dt19.Rows(i2)("kindid")
                        dr1("staffp") = dt19.Rows(i2)("staffp")
                        dr1("C11") = dt19.Rows(i2)("C11")
                        dr1("C12") = dt19.Rows(i2)("C12")
                        dr1("C13") = dt19.Rows(i2)("C13")
                        dr1("C14") = dt19.Rows(i2)("C14")
                        dr1("C15") = dt19.Rows(i2)("C15")
                        dr1("C16") = dt19.Rows(i2)("C16")
                        ' G2Flag and A03 are copied only when IndexOf reports them, while DefAmt
                        ' and the other columns are assigned unconditionally and must exist in
                        ' mydt3.
                        If mydt3.Columns.IndexOf("G2Flag") > 0 Then
                            dr1("G2Flag") = dt19.Rows(i2)("G2Flag")
                        End If
                        If mydt3.Columns.IndexOf("A03") > 0 Then
                            dr1("A03") = dt19.Rows(i2)("A03")
                        End If
                        dr1("C17") = dt19.Rows(i2)("C17")
                        dr1("C17List") = dt19.Rows(i2)("C17List")
                        dr1("inv") = dt19.Rows(i2)("inv")
                        dr1("ord") = dt19.Rows(i2)("ord")
                        dr1("pur") = dt19.Rows(i2)("pur")
                        dr1("DefAmt") = dt19.Rows(i2)("DefAmt")
                        dr1("C19") = dt19.Rows(i2)("C19")
                        dr1("C20") = dt19.Rows(i2)("C20")
                        dr1("C21") = dt19.Rows(i2)("C21")
                        dr1("C22") = dt19.Rows(i2)("C22")
                        dr1("C23") = dt19.Rows(i2)("C23")
                        dr1("C24") = dt19.Rows(i2)("C24")
                        dr1("C25") = dt19.Rows(i2)("C25")
                        mydt3.Rows.Add(dr1)
                    Next
                Next
            End If
        Catch ex As Exception
            ' The failure is reported only through msgx and the False result; the exception is not
            ' rethrown.
            Err.Description = Err.Description
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Runs bundle matching on both tables until neither finds anything, then merges gift
    ''' entries and adds them. It returns False, with comp_add_set's message, when adding them fails.
    ''' </summary>
    Private Function comp_set3(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef comptb As DataTable, ByRef tbadd As DataTable, ByRef msgx As String, ByRef ComboC05 As ComboBox, ByRef DataGridView1 As DataGridView, ByRef DataGridView2 As DataGridView, ByRef ItemColImage As Integer, ByVal by倉庫代號 As String, Optional ByVal bydec匯率 As Decimal = 1D) As Boolean
        Dim b1 As Boolean
        Dim b2 As Boolean
        b1 = True
        b2 = True
        Try
            ' Both matchers run on every pass even if the first found nothing. The loop exits only
            ' when both report False in the same pass, after which cls_tb is called once with the
            ' two tables and comptb.
            While True
                b1 = start_bingo_mydt2(mydt2, mydt3, comptb, tbadd)
                b2 = start_bingo_mydt3(mydt2, mydt3, comptb, tbadd)
                If b1 = False And b2 = False Then
                    Call cls_tb(mydt2, mydt3, comptb)
                    Exit While
                End If
            End While
            '.........................................
            If tbadd.Rows.Count > 0 Then
                ' Copy followed by Rows.Clear keeps tbadd's columns with no rows, giving an empty
                ' table of the same shape for the merged entries.
                Dim dt15 As New DataTable
                dt15 = tbadd.Copy
                dt15.Rows.Clear()
                ' Entries with the same prono1 text are merged and their times1 values summed as
                ' doubles: rows P1/1, P1/2 and P2/1 give P1 = 3 and P2 = 1. The query is
                ' late-bound through Object, so the member access below needs Option Strict off.
                Dim query_order As Object = From ro2 As DataRow In tbadd.Rows
                                            Group By prono1 = ro2("prono1").ToString Into grp = Group, total = Sum(CDbl(ro2("times1")))
                                            Select prono1, times1 = total
                For Each aa1 As Object In query_order
                    ' Only prono1 and times1 are filled, so any other tbadd columns stay at their
                    ' defaults in the merged rows.
                    Dim dr1 = dt15.NewRow
                    dr1("prono1") = aa1.prono1
                    dr1("times1") = aa1.times1
                    dt15.Rows.Add(dr1)
                Next
                ' Because tbadd is ByRef, the caller's reference now points to the merged table
                ' that comp_add_set receives.
                tbadd = dt15.Copy
                If comp_add_set(mydt2, mydt3, tbadd, ComboC05, DataGridView1, DataGridView2, ItemColImage, msgx, by倉庫代號, bydec匯率) Then
                Else
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Err.Description = Err.Description
            msgx = Err.Description
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Passes mydt3 with DataGridView2 and the image column index to subGroupDT first, then mydt2
    ''' with DataGridView1 to subGroupDTCode. An exception from either becomes msgx and False, and
    ''' if the first call throws, the second does not run.
    ''' </summary>
    Private Function comp_set4(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef DataGridView1 As DataGridView, ByRef DataGridView2 As DataGridView, ByVal ItemColImage As Integer, ByRef msgx As String) As Boolean

        Try
            subGroupDT(mydt3, DataGridView2, ItemColImage)
            subGroupDTCode(mydt2, DataGridView1)
            Return True
        Catch ex As Exception
            Err.Description = Err.Description
            msgx = Err.Description
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Looks up each line that carries a bundle key in comptb and applies either a percentage or a
    ''' fixed price to it. Lines of mydt2 use C19 as the key and match rows with A03 = 'D'; lines of
    ''' mydt3 use C12 and match A03 = 'B'. Both also require A02 to equal the line's C01, and lines
    ''' with an empty key are left unchanged.
    ''' </summary>
    Public Function comp_set5(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef comptb As DataTable, ByRef msgx As String) As Boolean
        Dim i2 As Integer = 0
        Dim iX As Integer = 0
        Dim s2 As String = ""

        Try
            For i2 = 0 To mydt2.Rows.Count - 1
                If mydt2.Rows(i2)("C19").ToString.Trim <> "" Then
                    ' Single quotes in the key and the product code are doubled so that the values
                    ' stay inside the filter's string literals.
                    comptb.DefaultView.RowFilter = "A01='" & mydt2.Rows(i2)("C19").ToString.Trim.Replace("'", "''") & "' and A03='D' and A02='" & mydt2.Rows(i2)("C01").ToString.Trim.Replace("'", "''") & "'"
                    comptb.DefaultView.Sort = "A01 desc "
                    ' The first row of the sorted view supplies the terms: C03 = 'A' means its C01
                    ' is a percentage, and any other value means C01 is a unit price.
                    If comptb.DefaultView.Count <> 0 Then
                        s2 = mydt2.Rows(i2)("C01Name").ToString.Trim
                        If comptb.DefaultView(0)("C03").ToString = "A" Then
                            ' A percentage is applied only to a line still at rate 100, so a line
                            ' that is already discounted is not discounted again. For example, C03
                            ' = 200 with C01 = 80 gives C07 = 80 and C03 = 160.
                            If mydt2.Rows(i2)("C07").ToString.Trim = "100" Then
                                mydt2.Rows(i2)("C07") = comptb.DefaultView(0)("C01").ToString
                                mydt2.Rows(i2)("C03") = mydt2.Rows(i2)("C03") * mydt2.Rows(i2)("C07") / 100
                                mydt2.Rows(i2)("C18") = s2 & " [" & pub_配對折扣 & ":" & comptb.DefaultView(0)("name").ToString & fw("] 原單價: ") & FormatRound(mydt2.Rows(i2)("DefAmt").ToString, False) & fw(" 折扣: ") & FormatRound(comptb.DefaultView(0)("C01").ToString, False) & "%"
                            End If
                        Else
                            ' A fixed price replaces the unit price whatever the current rate and
                            ' recomputes the amount from the quantity, so C01 = 45 with C22 = 2
                            ' gives C03 = 90. The rate is then set back to 100.
                            mydt2.Rows(i2)("C02") = comptb.DefaultView(0)("C01").ToString
                            mydt2.Rows(i2)("C03") = Convert.ToDouble(mydt2.Rows(i2)("C02")) * Convert.ToDouble(mydt2.Rows(i2)("C22"))
                            mydt2.Rows(i2)("C18") = s2 & " [" & pub_配對折扣 & ":" & comptb.DefaultView(0)("name").ToString & fw("] 原單價: ") & FormatRound(mydt2.Rows(i2)("DefAmt").ToString, False) & fw(" 優惠價: ") & FormatRound(comptb.DefaultView(0)("C01").ToString, False)
                            mydt2.Rows(i2)("C07") = "100"
                        End If
                    End If
                    ' Only the filter is reset here; the Sort set above stays on comptb's default
                    ' view after the method returns.
                    comptb.DefaultView.RowFilter = ""
                End If
            Next
            '..................................
            For i2 = 0 To mydt3.Rows.Count - 1
                If mydt3.Rows(i2)("C12").ToString.Trim <> "" Then
                    comptb.DefaultView.RowFilter = "A01='" & mydt3.Rows(i2)("C12").ToString.Trim.Replace("'", "''") & "' and A03='B' and A02='" & mydt3.Rows(i2)("C01").ToString.Trim.Replace("'", "''") & "'"
                    comptb.DefaultView.Sort = "A01 desc "
                    If comptb.DefaultView.Count <> 0 Then
                        ' When InStr_fw returns a nonzero position for pub_缺, or for pub_缺def if
                        ' the first marker is absent, the display name is cut just before that
                        ' position. Otherwise the trimmed full name is used.
                        iX = InStr_fw(mydt3.Rows(i2)("C01Name"), pub_缺)
                        If iX = 0 Then
                            iX = InStr_fw(mydt3.Rows(i2)("C01Name"), pub_缺def)
                        End If
                        If iX <> 0 Then
                            s2 = Left(mydt3.Rows(i2)("C01Name"), iX - 1)
                        Else
                            s2 = mydt3.Rows(i2)("C01Name").ToString.Trim
                        End If
                        ' The rules are the same as for mydt2, with C06 as the rate and C04 as the
                        ' amount. A percentage applies only at rate 100; otherwise the unit price
                        ' C03 times the quantity C02 gives C04, so 30 × 4 gives 120, and C06 is
                        ' set back to 100.
                        If comptb.DefaultView(0)("C03").ToString = "A" Then
                            If mydt3.Rows(i2)("C06").ToString.Trim = "100" Then
                                mydt3.Rows(i2)("C06") = comptb.DefaultView(0)("C01").ToString
                                mydt3.Rows(i2)("C04") = CDbl(mydt3.Rows(i2)("C04")) * CDbl(mydt3.Rows(i2)("C06")) / 100
                                mydt3.Rows(i2)("C11") = s2 & " [" & pub_配對折扣 & ":" & comptb.DefaultView(0)("name").ToString & fw("] 原單價: ") & FormatRound(mydt3.Rows(i2)("DefAmt").ToString, False) & fw(" 折扣: ") & FormatRound(comptb.DefaultView(0)("C01").ToString, False) & "%"
                            End If
                        Else
                            mydt3.Rows(i2)("C03") = comptb.DefaultView(0)("C01").ToString
                            mydt3.Rows(i2)("C04") = Convert.ToDouble(comptb.DefaultView(0)("C01").ToString) * Convert.ToDouble(mydt3.Rows(i2)("C02"))
                            mydt3.Rows(i2)("C11") = s2 & " [" & pub_配對折扣 & ":" & comptb.DefaultView(0)("name").ToString & fw("] 原單價: ") & FormatRound(mydt3.Rows(i2)("DefAmt").ToString, False) & fw(" 優惠價: ") & FormatRound(comptb.DefaultView(0)("C01").ToString, False)
                            mydt3.Rows(i2)("C06") = "100"
                        End If
                    End If

                    comptb.DefaultView.RowFilter = ""
                End If
            Next
            Return True
        Catch ex As Exception
            Err.Description = Err.Description
            msgx = Err.Description
            Return False
        End Try
    End Function
End Module
