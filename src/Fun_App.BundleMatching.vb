' Matches sale lines in mydt2 and mydt3 against the bundle requirement rows in comptb. The bingo1
' column of comptb counts how many eligible lines each requirement row has taken. When every
' requirement row of a bundle id (A01) reaches its C04 count, the id is appended to tbadd, the
' matched lines are stamped with it and all counters are reset. comp_add_set later queries each
' recorded bundle and hands its rows to comp_add_set_D or comp_add_set_B. comp_set0_1 and
' comp_add_set1 undo earlier pairing results. comptb.DefaultView.RowFilter is shared state: each
' method that sets it clears it before returning.
Imports EZTsLogic.SaleCaculFun

Partial Module Fun_App

    ''' <summary>
    ''' Scans mydt3 for free lines: blank C17, C12, C11 and C10, positive C02 and C16 still 0. Each
    ''' such line is offered to the first kind "B" requirement row whose A02 equals the line's C01
    ''' and whose bingo1 is still below C04. A line counts once whatever its quantity. Example: C04
    ''' = 2 needs two separate lines of that product, taking bingo1 from 0 to 1 and then to 2. The
    ''' function returns False if no bundle completes.
    ''' </summary>
    Function start_bingo_mydt3(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, _
                               ByRef comptb As DataTable, ByRef tbadd As DataTable) As Boolean
        Dim k, n As Integer
        k = 0
        n = 0
        start_bingo_mydt3 = False
        For k = 0 To mydt3.Rows.Count - 1
            If mydt3.Rows(k)("C17").ToString.Trim = "" And mydt3.Rows(k)("C02") > 0 And mydt3.Rows(k)("C16") = 0 _
                    And mydt3.Rows(k)("C12").ToString.Trim = "" And mydt3.Rows(k)("C11").ToString.Trim = "" _
                    And mydt3.Rows(k)("C10").ToString.Trim = "" Then
                For n = 0 To comptb.Rows.Count - 1
                    If comptb.Rows(n)("A03").ToString.Trim = "B" And comptb.Rows(n)("A02").ToString.Trim = mydt3.Rows(k)("C01").ToString.Trim Then
                        ' A requirement row that is already full is skipped, and the search goes
                        ' on to later rows with the same product, which may belong to another
                        ' bundle.
                        If CDbl(comptb.Rows(n)("bingo1")) < CDbl(comptb.Rows(n)("C04")) Then

                            mydt3.Rows(k)("C16") = 1
                            comptb.Rows(n)("bingo1") = CDbl(comptb.Rows(n)("bingo1")) + 1
                            ' The completeness check runs only at the step where this row becomes
                            ' exactly full.
                            If CDbl(comptb.Rows(n)("C04")) = CDbl(comptb.Rows(n)("bingo1")) Then
                                If ck_bingo(comptb, comptb.Rows(n)("A01").ToString) Then
                                    ck_bingo_add(tbadd, comptb.Rows(n)("A01").ToString)
                                    Call up_bingo(comptb, comptb.Rows(n)("A01").ToString, mydt2, mydt3)
                                    ' Returns on the first completed bundle; lines after row k are
                                    ' not examined in this call.
                                    Return True
                                End If
                            End If
                            ' The line is counted: it counts toward no other requirement.
                            Exit For
                        End If
                    End If
                Next
            End If
        Next
    End Function
    ''' <summary>
    ''' Mirror of start_bingo_mydt3 for mydt2 and kind "D" requirements. C22 is the quantity, C23
    ''' the counted flag, and C19, C18 and C15 must be blank. There is no C17 check.
    ''' </summary>
    Function start_bingo_mydt2(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, _
                             ByRef comptb As DataTable, ByRef tbadd As DataTable) As Boolean
        Dim k, n As Integer
        k = 0
        n = 0
        start_bingo_mydt2 = False
        For k = 0 To mydt2.Rows.Count - 1
            If mydt2.Rows(k)("C22") > 0 And mydt2.Rows(k)("C23") = 0 _
                   And mydt2.Rows(k)("C19").ToString.Trim = "" _
                   And mydt2.Rows(k)("C18").ToString.Trim = "" _
                   And mydt2.Rows(k)("C15").ToString.Trim = "" Then
                For n = 0 To comptb.Rows.Count - 1
                    If comptb.Rows(n)("A03").ToString.Trim = "D" And comptb.Rows(n)("A02").ToString.Trim = mydt2.Rows(k)("C01").ToString.Trim Then
                        If CDbl(comptb.Rows(n)("bingo1")) < CDbl(comptb.Rows(n)("C04")) Then
                            mydt2.Rows(k)("C23") = 1
                            comptb.Rows(n)("bingo1") = CDbl(comptb.Rows(n)("bingo1")) + 1
                            If CDbl(comptb.Rows(n)("C04")) = CDbl(comptb.Rows(n)("bingo1")) Then
                                If ck_bingo(comptb, comptb.Rows(n)("A01").ToString) Then
                                    ck_bingo_add(tbadd, comptb.Rows(n)("A01").ToString)
                                    Call up_bingo(comptb, comptb.Rows(n)("A01").ToString, mydt2, mydt3)
                                    Return True
                                End If
                            End If
                            ' The line is counted: it counts toward no other requirement.
                            Exit For
                        End If
                    End If
                Next
            End If
        Next
    End Function

    ''' <summary>
    ''' The filter keeps only the rows of this bundle that are not exactly full, so a count of zero
    ''' means every requirement row has bingo1 equal to C04. The filter is reset on both branches so
    ''' other readers of DefaultView see every row.
    ''' </summary>
    Private Function ck_bingo(ByRef comptb As DataTable, ByVal compid As String) As Boolean
        comptb.DefaultView.RowFilter = "A01='" & compid & "' and ( C04 <> bingo1)"
        If comptb.DefaultView.Count = 0 Then
            comptb.DefaultView.RowFilter = ""
            Return True
        Else
            comptb.DefaultView.RowFilter = ""
            Return False
        End If
    End Function
    ''' <summary>
    ''' Clears the counted flags only on lines that carry no bundle id in C19 or C12. Lines already
    ''' stamped keep their flag and stay out of later scans. Every bingo1 counter returns to 0, so
    ''' the next bundle is counted from scratch.
    ''' </summary>
    Private Sub cls_tb(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef comptb As DataTable)
        Dim k As Integer
        k = 0
        For k = 0 To mydt2.Rows.Count - 1
            If mydt2.Rows(k)("C19").ToString.Trim = "" Then
                mydt2.Rows(k)("C23") = 0
            End If
        Next
        For k = 0 To mydt3.Rows.Count - 1
            If mydt3.Rows(k)("C12").ToString.Trim = "" Then
                mydt3.Rows(k)("C16") = 0
            End If
        Next
        For k = 0 To comptb.Rows.Count - 1
            comptb.Rows(k)("bingo1") = 0
        Next

    End Sub
    ''' <summary>
    ''' Each completed bundle adds its own row with "1" in the second column, so a bundle completed
    ''' twice appears as two rows.
    ''' </summary>
    Private Sub ck_bingo_add(ByRef tbadd As DataTable, ByVal compid As String)
        Dim datarow1 As DataRow
        datarow1 = tbadd.NewRow
        datarow1(0) = compid & ""
        datarow1(1) = "1"
        tbadd.Rows.Add(datarow1)
    End Sub
    ''' <summary>
    ''' ToTable copies the full requirement rows of the bundle before the filter is cleared. For
    ''' each copied row, the loop runs bingo1 times and stamps the bundle id on one counted,
    ''' unassigned line of that product. A stamped line no longer passes find_row's blank-id test,
    ''' so each pass takes a different line. Example: bingo1 = 2 for product P stamps the first two
    ''' flagged P lines.
    ''' </summary>
    Private Sub up_bingo(ByRef comptb As DataTable, ByVal compid As String, ByRef mydt2 As DataTable, ByRef mydt3 As DataTable)
        Dim k, n, p As Integer
        Dim tbd As DataTable
        k = 0
        n = 0
        p = 0
        comptb.DefaultView.RowFilter = "A01='" & compid & "' and (C04 = bingo1)"
        tbd = comptb.DefaultView.ToTable
        For k = 0 To tbd.Rows.Count - 1
            ' bingo1 is held as a number that CDbl can read, so it is converted to an Integer loop
            ' bound.
            For n = 1 To CInt(CDbl(tbd.Rows(k)("bingo1")))
                If tbd.Rows(k)("A03").ToString.Trim = "D" Then
                    p = find_row("A", mydt2, tbd.Rows(k)("A02").ToString.Trim)
                    If p >= 0 Then mydt2.Rows(p)("C19") = tbd.Rows(k)("A01").ToString.Trim
                Else
                    p = find_row("B", mydt3, tbd.Rows(k)("A02").ToString.Trim)
                    If p >= 0 Then mydt3.Rows(p)("C12") = tbd.Rows(k)("A01").ToString.Trim
                End If
            Next
        Next
        comptb.DefaultView.RowFilter = ""
        ' The reset runs after stamping, so the flags that find_row relies on are still 1 while
        ' the lines are chosen.
        Call cls_tb(mydt2, mydt3, comptb)
    End Sub
    ''' <summary>
    ''' Type "A" searches the mydt2 columns and any other type the mydt3 columns. Returns the first
    ''' marked, unassigned line of the product; with no match it returns -1.
    ''' </summary>
    Private Function find_row(ByVal type1 As String, ByRef tbd As DataTable, ByVal proid As String) As Integer
        Dim k, n As Integer
        k = 0
        n = -1
        If type1 = "A" Then
            For k = 0 To tbd.Rows.Count - 1
                ' Only lines with a flag of exactly 1 qualify, meaning lines counted in the
                ' current scan and not yet stamped.
                If tbd.Rows(k)("C01").ToString.Trim = proid And tbd.Rows(k)("C19").ToString.Trim = "" _
                    And tbd.Rows(k)("C18").ToString.Trim = "" And tbd.Rows(k)("C15").ToString.Trim = "" _
                    And CDbl(tbd.Rows(k)("C23")) = 1 Then
                    n = k
                    Exit For
                End If
            Next
        Else
            For k = 0 To tbd.Rows.Count - 1
                If tbd.Rows(k)("C01").ToString.Trim = proid And tbd.Rows(k)("C12").ToString.Trim = "" _
                    And tbd.Rows(k)("C11").ToString.Trim = "" And tbd.Rows(k)("C10").ToString.Trim = "" _
                    And CDbl(tbd.Rows(k)("C16")) = 1 Then
                    n = k
                    Exit For
                End If
            Next
        End If

        Return n
    End Function

    ''' <summary>
    ''' Adds one default row only when mydt3 has no rows, so the table never ends up empty after
    ''' removals; it does nothing when any row exists.
    ''' </summary>
    Sub mydt3_new(ByRef mydt3 As DataTable)
        Dim datarow1 As DataRow
        If mydt3.Rows.Count <= 0 Then
            datarow1 = mydt3.NewRow
            datarow1("G2D") = "DL"
            datarow1("G2Image") = Nothing
            datarow1("C01") = ""
            datarow1("C01Name") = ""
            datarow1("C02") = 0
            datarow1("Unit") = ""
            datarow1("C03") = 0
            datarow1("C04") = 0
            datarow1("C06") = 100
            datarow1("C07") = ""
            datarow1("C08") = ""
            datarow1("C10") = ""
            datarow1("C05") = ""
            datarow1("C05Name") = ""
            datarow1("kindid") = ""
            datarow1("staffp") = 0
            datarow1("C11") = ""
            datarow1("C12") = ""
            datarow1("C13") = ctime4(0)
            datarow1("C14") = 0
            datarow1("C15") = 0
            datarow1("C16") = 0
            datarow1("A03") = 0
            datarow1("G2Flag") = "" : datarow1("C17") = "" : datarow1("C17List") = ""
            datarow1("inv") = 0 : datarow1("ord") = 0 : datarow1("pur") = 0 : datarow1("DefAmt") = 0
            datarow1("C19") = "" : datarow1("C20") = "" : datarow1("C21") = "" : datarow1("C22") = ""
            datarow1("C23") = "" : datarow1("C24") = 0 : datarow1("C25") = 0
            mydt3.Rows.Add(datarow1)
        End If
    End Sub


    ''' <summary>
    ''' Restores pairing-discount lines that carry a bundle id. In mydt3 the line must also have a
    ''' blank C17. The price is reset from DefAmt and the amount recomputed as price × quantity
    ''' (DefAmt 50, C02 3 gives C04 150). The percentage is set back to "100", and the flag and the
    ''' id/tag columns are cleared. On an exception it returns False, and rows processed before the
    ''' failure stay changed.
    ''' </summary>
    Private Function comp_set0_1(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable) As Boolean
        Dim i As Integer
        comp_set0_1 = True
        Try
            For i = 0 To mydt3.Rows.Count - 1
                If InStr_fw(mydt3.Rows(i)("C11").ToString, pub_配對折扣) <> 0 And mydt3.Rows(i)("C12").ToString.Trim <> "" _
                    And mydt3.Rows(i)("C17").ToString.Trim = "" Then
                    mydt3.Rows(i)("C03") = mydt3.Rows(i)("DefAmt")
                    mydt3.Rows(i)("C04") = Convert.ToDouble(mydt3.Rows(i)("C03")) * Convert.ToDouble(mydt3.Rows(i)("C02"))
                    mydt3.Rows(i)("C06") = "100"
                    mydt3.Rows(i)("C16") = 0
                    mydt3.Rows(i)("C12") = ""
                    mydt3.Rows(i)("C11") = ""
                End If
            Next
            For i = 0 To mydt2.Rows.Count - 1
                If InStr_fw(mydt2.Rows(i)("C18").ToString, pub_配對折扣) <> 0 And mydt2.Rows(i)("C19") <> "" Then
                    mydt2.Rows(i)("C02") = mydt2.Rows(i)("DefAmt")
                    mydt2.Rows(i)("C03") = Convert.ToDouble(mydt2.Rows(i)("C02")) * Convert.ToDouble(mydt2.Rows(i)("C22"))
                    mydt2.Rows(i)("C07") = "100"
                    mydt2.Rows(i)("C23") = 0
                    mydt2.Rows(i)("C19") = ""
                    mydt2.Rows(i)("C18") = ""
                End If
            Next
            comp_set0_1 = True
        Catch ex As Exception
            comp_set0_1 = False
        End Try

    End Function
    ''' <summary>
    ''' Returns True only when every mydt3 C02 and every mydt2 C22 is at most 15, and True for empty
    ''' tables. One quantity of 16 gives False.
    ''' </summary>
    Private Function comp_set00(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable) As Boolean
        Dim i As Integer
        comp_set00 = True

        For i = 0 To mydt3.Rows.Count - 1
            If CDbl(mydt3.Rows(i)("C02")) <= 15 Then
                comp_set00 = True
            Else
                comp_set00 = False
                Exit Function
            End If
        Next

        For i = 0 To mydt2.Rows.Count - 1
            If CDbl(mydt2.Rows(i)("C22")) <= 15 Then
                comp_set00 = True
            Else
                comp_set00 = False
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Tests that every quantity is whole by comparing it with its CInt rounding: 3 gives True and
    ''' 2.5 gives False, since CInt(2.5) is 2. A value outside the Integer range throws, because
    ''' there is no Try here.
    ''' </summary>
    Private Function comp_set0(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable) As Boolean
        Dim i As Integer
        comp_set0 = True
        For i = 0 To mydt3.Rows.Count - 1
            If CDbl(mydt3.Rows(i)("C02")) = CInt(mydt3.Rows(i)("C02")) Then
                comp_set0 = True
            Else
                comp_set0 = False
                Exit Function
            End If
        Next
        For i = 0 To mydt2.Rows.Count - 1
            If CDbl(mydt2.Rows(i)("C22")) = CInt(mydt2.Rows(i)("C22")) Then
                comp_set0 = True
            Else
                comp_set0 = False
                Exit Function
            End If
        Next
    End Function
    Public Function comp_add_set1(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef msgx As String) As Boolean
        Dim k, p As Integer
        k = 0 : p = 0
        Try
            ' The loop runs backwards so that RemoveAt never shifts a row that has not been
            ' visited yet.
            For k = mydt2.Rows.Count - 1 To 0 Step -1
                ' Removes a line only when its tag holds the pairing-discount text together with
                ' either the add-on text or the gift text.
                If InStr_fw(mydt2.Rows(k)("C18"), pub_配對折扣) <> 0 Then
                    If InStr_fw(mydt2.Rows(k)("C18"), pub_加購品) <> 0 Or InStr_fw(mydt2.Rows(k)("C18"), pub_贈品) <> 0 Then
                        mydt2.Rows.RemoveAt(k)
                    End If
                End If
            Next

            Call mydt2_new(mydt2)

            For k = mydt3.Rows.Count - 1 To 0 Step -1
                If InStr_fw(mydt3.Rows(k)("C11"), pub_配對折扣) <> 0 Then
                    If InStr_fw(mydt3.Rows(k)("C11"), pub_加購品) <> 0 Or InStr_fw(mydt3.Rows(k)("C11"), pub_贈品) <> 0 Then
                        mydt3.Rows.RemoveAt(k)
                    End If
                End If
            Next

            ' If the removals emptied mydt3, a default row is put back.
            Call mydt3_new(mydt3)
            comp_add_set1 = True
        Catch ex As Exception
            Err.Description = Err.Description
            msgx = Err.Description
            comp_add_set1 = False
        End Try

    End Function
    ''' <summary>
    ''' Returns True at once when no bundle was recorded. Otherwise each tbadd row becomes a union
    ''' query: 'D' parts joined to TBA015, and 'B' parts joined to TBA011 with stock from TBB005 for
    ''' the given warehouse and unit from TBA105. count1 is each part's C01 multiplied by times1.
    ''' The result rows are then dispatched by kind. The first failure stops the loop, puts its
    ''' message in msgx and returns False.
    ''' </summary>
    Public Function comp_add_set(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, _
                                 ByRef tbadd As DataTable, ByRef ComboC05 As ComboBox, _
                                ByRef DataGridView1 As DataGridView, ByRef DataGridView2 As DataGridView, ByRef ItemColImage As Integer, _
                                ByRef msgx As String, ByVal by倉庫代號 As String, ByVal bydec匯率 As Decimal) As Boolean
        Dim k, p As Integer
        Dim tbdd As DataTable
        k = 0 : p = 0


        If tbadd.Rows.Count = 0 Then
            comp_add_set = True
            Exit Function
        End If
        Dim sSql As String
        Dim times1 As String
        Dim prono1 As String
        Try
            tbdd = New DataTable
            For k = 0 To tbadd.Rows.Count - 1
                ' Val followed by invariant formatting keeps the multiplier numeric with "." as
                ' the decimal point in the SQL. Non-numeric text becomes 0, which makes every
                ' count1 zero.
                times1 = Val(tbadd.Rows(k)("times1").ToString).ToString(Globalization.CultureInfo.InvariantCulture)
                ' Single quotes are doubled because the id is placed inside a quoted SQL literal;
                ' the warehouse code below is treated the same way.
                prono1 = tbadd.Rows(k)("prono1").ToString.Trim.Replace("'", "''")
                sSql = "select a.A01 as compid,a.A02 as kind,a.A03 as proid,a.C01 * " & times1 & " as count1,a.C08 as price1," & _
                       "b.C01 as C01name,b.C04 as kindid, 0 as staffp,b.C02 as oprice1,999999 as qty," & _
                    "d.C01 as compname,'' as Unit,0 as ord,0 as pur from (TBA011PrAdd a inner join TBA015 b on a.A03 = b.A01) " & _
                    "inner join TBA011PrTyX d on a.A01 = d.A01 where a.A01='" & prono1 & "' and a.A02 ='D' union all " & _
                    "select a.A01 as compid,a.A02 as kind,a.A03 as proid,a.C01 * " & times1 & " as count1,a.C08 as price1," _
                            & "b.C01 as C01name,b.C04 as kindid,b.C06 as staffp,b.C09 as oprice1," & _
                        MLogin.Ft_IIF_Isnull("c.C01", "0") & " as qty," & _
                        "d.C01 as compname," & _
                 MLogin.Ft_IIF_Isnull("x.C01", "''") & " as Unit," & _
                 MLogin.Ft_IIF_Isnull("c.C03", "0") & " as ord," & _
                 MLogin.Ft_IIF_Isnull("c.C04", "0") & " as pur" & _
                    " from (((TBA011PrAdd a inner join TBA011 b on a.A03 = b.A01) " & _
                    "left join (select A01,C01 from TBB005 where A03='" & (by倉庫代號 & "").Replace("'", "''") & "') c on b.A01=c.A01) " & _
                                           "inner join TBA011PrTyX d on a.A01 = d.A01) left join TBA105 x on b.C07=x.A01" & _
                    " where a.A01='" & prono1 & "' and a.A02 ='B'"
                ' When the query call returns False, this bundle is skipped without an error and
                ' the loop moves on.
                If Fun_GetData(AdoConn1, sSql, tbdd) Then
                    For p = 0 To tbdd.Rows.Count - 1
                        If tbdd.Rows(p)("kind").ToString.Trim = "D" Then
                            Call comp_add_set_D(mydt2, tbdd, p, ComboC05, bydec匯率)
                        Else
                            Call comp_add_set_B(mydt3, tbdd, p, ComboC05, DataGridView2, ItemColImage, bydec匯率)
                        End If
                    Next
                End If
                ' tbdd is reused for every bundle and is emptied once its rows have been
                ' dispatched.
                tbdd.Rows.Clear()
            Next

            comp_add_set = True
        Catch ex As Exception
            Err.Description = Err.Description
            msgx = Err.Description
            comp_add_set = False
        End Try

    End Function
End Module
