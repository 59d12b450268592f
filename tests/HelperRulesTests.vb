''' <summary>
''' The rules of the shared helpers that the screens' jobs rest on.
''' </summary>
Public Class HelperRulesTests
    <Fact>
    Public Sub SqlInsertQuotesText()
        Assert.Equal("'O''Neil'", SqlInsert("O'Neil"))
        Assert.Equal("''", SqlInsert(DBNull.Value, False))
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
End Class
