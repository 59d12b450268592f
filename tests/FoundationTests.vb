' Checks the groundwork the screens rest on: afrmTest loading its table, Start.Main reporting a
' connection the server refuses or a table it cannot read, and the Fun_Days and
' ClassDB.GetDataTable helpers. StartEntry swaps the saved connection string for a changed one and
' lets a UiDriver collect the message-box texts while Start.Main runs the named entry. Its Finally
' puts the good string back, so later tests connect normally. Tests that need rows arrange them
' through Db before the screen or helper reads them.
Imports System.Globalization
Imports System.Threading

Public Class FoundationTests
    <Fact>
    Public Sub AfrmTestLoadsTBA021AndOpens()
        ' TBA021 is emptied first, so afrmTest finds exactly the one row inserted next.
        Db.Exec("delete from TBA021")
        Db.Exec("insert into TBA021 (A01, C01) values (?, ?)", "01", "測試")
        Dim opened As Boolean = False
        Dim msg As String = ""
        Using drv As New UiDriver
            drv.Run(Of afrmTest)(Sub(f)
                                     opened = True
                                     f.Close()
                                 End Sub)
            ' gHelp must return True and leave msg empty; opened then shows the queued step ran on
            ' an afrmTest form.
            Assert.True(New afrmTest().gHelp(Db.Connect(), msg))
        End Using
        Assert.True(opened)
        Assert.Equal("", msg)
    End Sub

    ''' <summary>
    ''' Starts the entry (whose form is T) on the connection string that change makes; returns what its
    ''' message boxes said, and "&lt;entry&gt; opened" once its form has opened.
    ''' </summary>
    Friend Shared Function StartEntry(Of T As Form)(ByVal entry As String, ByVal change As Func(Of String, String)) As String
        Dim settings = BRASANOR.My.MySettings.Default
        Dim good As String = settings.ConnectionString
        ' The setting is changed through its indexer, so the entry started below connects with the
        ' altered string.
        settings("ConnectionString") = change(good)
        Try
            ' A 20-second limit: if the entry waits on a screen that never opens, UiDriver closes
            ' it, and the test fails instead of hanging.
            Using drv As New UiDriver(20)
                drv.Run(Of T)(Sub(f)
                                  ' Adding to Messages puts the opened marker in the same sequence
                                  ' as the message-box texts, so a caller can tell whether an
                                  ' error came before the form opened.
                                  drv.Messages.Add(entry & " opened")
                                  f.Close()
                              End Sub)
                Start.Main({entry})
                Return drv.Said
            End Using
        Finally
            settings("ConnectionString") = good
        End Try
    End Function

    <Fact>
    Public Sub StartShowsOpensMessageWhenTheDatabaseRefuses()
        ' Appending wrong to the password makes the login fail; only the word password in the
        ' texts is checked, in any case.
        Assert.Contains("password", StartEntry(Of afrmTest)("afrmTest", Function(s) s.Replace("Password=", "Password=wrong")), StringComparison.OrdinalIgnoreCase)
    End Sub

    <Fact>
    Public Sub StartShowsTheMessageOfAnEntryWhoseTableCannotBeRead()
        ' With only dbo searched, TBA021 is not found: afrmTest never opens and returns the error.
        Assert.Equal("relation ""tba021"" does not exist", StartEntry(Of afrmTest)("afrmTest", Function(s) s & ";Search Path=dbo"))
    End Sub

    <Fact>
    Public Sub TrimIsVbTrimAndTakesDBNull()
        Assert.Equal("a b", Fun_Days.Trim("  a b  "))
        Assert.Equal("", Fun_Days.Trim(DBNull.Value))
        Assert.Equal("", Fun_Days.Trim(Nothing))
        ' A number comes back as its text.
        Assert.Equal("7", Fun_Days.Trim(7))
    End Sub

    <Fact>
    Public Sub FormatDayKeepsLiteralSlashesInAnyCulture()
        Dim before As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("nl-NL")
        Try
            ' nl-NL separates dates with '-', so the expected slashes show that FormatDay keeps
            ' them literally.
            Assert.Equal("2024/01/05 13:04:05", Fun_Days.FormatDay(New Date(2024, 1, 5, 13, 4, 5), "yyyy/MM/dd HH:mm:ss"))
        Finally
            Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

    <Fact>
    Public Sub GetDataTableClearsOrSetsItsMessage()
        Dim conn As ClassDB = Db.Connect()
        ' As fun_Binv calls it: one variable as the query and the message.
        Dim sqlAndMsg As String = " select A01 from TBA021 "
        ' Success must clear the variable to empty, even though it came in holding the query.
        conn.GetDataTable(conn, sqlAndMsg, sqlAndMsg)
        Assert.Equal("", sqlAndMsg)
        Dim msg As String = ""
        ' A bad column gives an empty table instead of an exception, and the message names the
        ' column.
        Assert.Equal(0, conn.GetDataTable(conn, "select nothere from TBA021", msg).Rows.Count)
        Assert.Contains("nothere", msg)
        conn.Close()
    End Sub
End Class
