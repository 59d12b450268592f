' Checks the shared helpers one rule per test: SqlInsert's quoting, NumberMYDSP's next serial of a
' day, how Fun_App.comp_set2 splits service and product lines into units, pro_find_data's price
' range and SetStr's padding by display width. comp_set2 is not public, so it is reached by
' reflection, and the third argument is shown as the failure text. Tests that depend on culture
' set the thread culture and restore it in Finally, so other tests keep theirs.
Imports System.Globalization
Imports System.Reflection
Imports System.Threading

''' <summary>
''' The rules of the shared helpers that the screens' jobs rest on.
''' </summary>
Public Class HelperRulesTests
    <Fact>
    Public Sub SqlInsertQuotesText()
        ' A single quote inside is doubled, and the whole value is wrapped in quotes.
        Assert.Equal("'O''Neil'", SqlInsert("O'Neil"))
        ' DBNull with False gives an empty quoted literal.
        Assert.Equal("''", SqlInsert(DBNull.Value, False))
    End Sub

    <Fact>
    Public Sub NumberMYDSPGivesTheNextSerialOfTheDay()
        Db.Exec("delete from dbo.EZ電子發票 where 申裝編號 like '1999123%'")
        ' 199912310007 is the only serial of 1999/12/31, so the next is 0008; 199912300009 belongs
        ' to the day before and must not count, though its serial is higher.
        Db.Exec("insert into dbo.EZ電子發票 (申裝編號) values (?), (?)", "199912310007", "199912300009")
        Dim conn As ClassDB = Db.Connect()
        Try
            ' The expected value is the day 19991231 followed by the four-digit serial 0008.
            Assert.Equal("199912310008", NumberMYDSP(conn, "cardhome.dbo.EZ電子發票", "申裝編號", "1999/12/31"))
        Finally
            conn.Close()
            Db.Exec("delete from dbo.EZ電子發票 where 申裝編號 like '1999123%'")
        End Try
    End Sub

    <Fact>
    Public Sub SplittingLinesIntoUnitsKeepsEveryLineAndItsAmount()
        ' Service lines (mydt2: C02 price, C22 quantity, C03 amount) and product lines (mydt3: C02
        ' quantity, C03 price, C04 amount), each: a whole quantity, a fractional one, a null note.
        Dim mydt2 As New DataTable, mydt3 As New DataTable
        For Each c In "G1D C01 C01Name C09 C10 C15 C17 C04 C04Name C18 C19 C20 C21 C23 A03 G1Flag".Split(" "c)
            mydt2.Columns.Add(c)
        Next
        For Each c In "C02 C03 C07 C22".Split(" "c)
            mydt2.Columns.Add(c, GetType(Double))
        Next
        For Each c In "G2D G2Image C01 C01Name Unit C07 C08 C10 C05 C05Name kindid staffp C11 C12 C13 C14 C15 C16 G2Flag A03 C17 C17List inv ord pur DefAmt C19 C20 C21 C22 C23 C24 C25".Split(" "c)
            mydt3.Columns.Add(c)
        Next
        For Each c In "C02 C03 C04 C06".Split(" "c)
            mydt3.Columns.Add(c, GetType(Double))
        Next
        ' Service lines: S1 is 3 at 50 = 150, S2 is 1.5 at 40 = 60, S3 is 2 at 15 = 30; S3's note
        ' is Nothing, so it is stored as DBNull.
        For Each line In {({"S1", 50, 3, 150, ""}), ({"S2", 40, 1.5, 60, ""}), ({"S3", 15, 2, 30, Nothing})}
            Dim r = mydt2.Rows.Add()
            r("C01") = line(0) : r("C02") = line(1) : r("C22") = line(2) : r("C03") = line(3) : r("C07") = 100
            r("C18") = If(line(4), DBNull.Value) : r("C15") = ""
        Next
        ' Product lines: P1 is 4 at 25 = 100, P2 is 2.5 at 10 = 25, P3 is 2 at 5 = 10, with P3's
        ' note DBNull.
        For Each line In {({"P1", 4, 25, 100, ""}), ({"P2", 2.5, 10, 25, ""}), ({"P3", 2, 5, 10, Nothing})}
            Dim r = mydt3.Rows.Add()
            r("C01") = line(0) : r("C02") = line(1) : r("C03") = line(2) : r("C04") = line(3) : r("C06") = 100
            r("C11") = If(line(4), DBNull.Value) : r("C10") = "" : r("C17") = ""
        Next
        Dim args() As Object = {mydt2, mydt3, ""}
        Assert.True(CBool(GetType(Fun_App).GetMethod("comp_set2", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)), CStr(args(2)))
        ' Amount, quantity and lines: every unit of a whole quantity is a line of its own.
        Assert.Equal({240.0, 6.5, 6.0}, {CDbl(mydt2.Compute("Sum(C03)", "")), CDbl(mydt2.Compute("Sum(C22)", "")), mydt2.Rows.Count})
        ' Products: 100+25+10 = 135 and 4+2.5+2 = 8.5; P1 becomes 4 lines, P3 becomes 2 and P2
        ' stays 1, so 7 lines.
        Assert.Equal({135.0, 8.5, 7.0}, {CDbl(mydt3.Compute("Sum(C04)", "")), CDbl(mydt3.Compute("Sum(C02)", "")), mydt3.Rows.Count})
    End Sub

    <Fact>
    Public Sub FindingByRangeTakesBoundsWithThousandsSeparators()
        Dim tb As New DataTable
        tb.Columns.Add("售價", GetType(Double))
        tb.Columns.Add("num1", GetType(Double))
        ' Only 售價 is filled; num1 stays DBNull.
        For Each price In {500, 1500, 2500}
            tb.Rows.Add(price)
        Next
        ' With bounds 1,000 and 2,000, only the 1500 row may remain in tb; the 500 and 2500 rows
        ' must be removed.
        pro_find_data(tb, "C09", "1,000", "2,000")
        Assert.Equal({1500.0}, tb.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("售價"))))
    End Sub

    <Fact>
    Public Sub SetStrPadsToTheDisplayWidthAsked()
        ' On a double-byte code page (zh-TW: Big5) a Chinese character is two columns wide.
        Dim before As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("zh-TW")
        Try
            ' abc takes 3 columns, so C spreads the 7 spaces as 4 before and 3 after.
            Assert.Equal("    abc   ", SetStr("abc", 10, "C"))
            ' Under zh-TW, 中文 takes 4 columns, so R puts 6 spaces in front and L puts 6 behind.
            Assert.Equal("      中文", SetStr("中文", 10, "R"))
            Assert.Equal("中文      ", SetStr("中文", 10, "L"))
        Finally
            Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub
End Class
