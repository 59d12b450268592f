Imports System.Globalization
Imports System.Threading

''' <summary>
''' The rules of the shared helpers that the screens' jobs rest on.
''' </summary>
Public Class HelperRulesTests
    <Fact>
    Public Sub SqlInsertQuotesTextAndGivesBareNumbers()
        Assert.Equal("'O''Neil'", SqlInsert("O'Neil"))
        Assert.Equal("''", SqlInsert(DBNull.Value, False))
        Assert.Equal("0", SqlInsert("", True))
        Assert.Equal("0", SqlInsert(DBNull.Value, True))
        Assert.Equal("1234", SqlInsert("1,234", True))
        Dim before As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("nl-NL")
        Try
            Assert.Equal("2.5", SqlInsert(2.5, True))
        Finally
            Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

    <Fact>
    Public Sub InStrFwNeverFindsAnEmptyMarker()
        Assert.Equal(0, InStr_fw("abc", ""))
        Assert.Equal(0, InStr_fw(DBNull.Value, pub_缺))
        Assert.Equal(3, InStr_fw("品名" & pub_缺, pub_缺))
    End Sub

    <Fact>
    Public Sub RoundSRoundsHalfAwayFromZero()
        Assert.Equal(3.0, RoundS(2.5, 0))
        Assert.Equal(-3.0, RoundS(-2.5, 0))
        Assert.Equal(1.01, RoundS(1.005, 2))
        Assert.Equal(0.0, RoundS(DBNull.Value, 2))
    End Sub

    <Fact>
    Public Sub NumberMYDSPGivesTheNextSerialOfTheDay()
        Db.Exec("delete from dbo.EZ電子發票 where 申裝編號 like '1999123%'")
        Db.Exec("insert into dbo.EZ電子發票 (申裝編號) values (?), (?)", "199912310007", "199912300009")
        Dim conn As ClassDB = Db.Connect()
        Try
            Assert.Equal("199912310008", NumberMYDSP(conn, "cardhome.dbo.EZ電子發票", "申裝編號", "1999/12/31"))
        Finally
            conn.Close()
            Db.Exec("delete from dbo.EZ電子發票 where 申裝編號 like '1999123%'")
        End Try
    End Sub

    <Fact>
    Public Sub ComboListsNotDBSelectedValueIsTheCode()
        Using f As New Form, combo As New ComboBox
            f.Controls.Add(combo)
            ComboListsNotDB(combo, {"", "2", "4.5"}, {"不區分", "二", "四之五"})
            Assert.Equal("", combo.SelectedValue & "")
            combo.SelectedIndex = 2
            Assert.Equal("4.5", combo.SelectedValue)
            Assert.Equal("四之五", combo.Text)
        End Using
    End Sub
End Class
