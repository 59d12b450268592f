' Drives frmInvoceC through Start.Main to import a CSV of invoice number ranges. Each test checks
' the message shown and the platform log lines written for this run's account. account comes from
' the clock ticks, so Recorded can pick this run's lines out of a shared log. period is the
' current month as the Gregorian year minus 1911, a slash and a two-digit month. ArrangeLocation
' sets up the single location, and RunWith writes the CSV, sets it as the chosen file, clicks the
' button and returns what UiDriver collected.
Imports System.IO

''' <summary>
''' 發票號碼取號: frmInvoceC as the start opens it registers each range of the chosen CSV with the
''' platform (the stand-in records accepted ranges in $STUB_DATA/platform.log).
''' </summary>
Public Class InvoiceNumberFetchingTests
    Private ReadOnly account As String = "T" & Now.Ticks
    Private ReadOnly period As String = (Today.Year - 1911) & "/" & Today.ToString("MM")

    ''' <summary>
    ''' One location (A01 1, 總店) on the test platform, with the account given (Nothing: none set).
    ''' </summary>
    Private Sub ArrangeLocation(ByVal acct As String)
        ' All five location tables are emptied, so the one location inserted below is the only one
        ' the screen finds.
        For Each t As String In {"TBA001", "TBA001M", "TBA106", "TBA001WH", "TBA001WHM"}
            Db.Exec("delete from " & t)
        Next
        Db.Exec("insert into TBA001 (A01, C01, C109) values (?, ?, ?)", "1", "測試商店", "A")
        Db.Exec("insert into TBA106 (A01, C01, C08) values (1, ?, ?)", "總店", "N")
        Db.Exec("insert into TBA001WH (A01, C111) values (1, ?)", "E")
        ' With acct Nothing both account columns are DBNull; otherwise the password is always pw.
        Db.Exec("insert into TBA001WHM (A01, C283, C284) values (1, ?, ?)", If(acct, DBNull.Value), If(acct Is Nothing, DBNull.Value, "pw"))
    End Sub

    ''' <summary>
    ''' Opens frmInvoceC through the start with the CSV (header + rows) as the chosen file, presses 確認
    ''' and returns the messages shown; 確認 must end without an exception escaping it.
    ''' </summary>
    Private Function RunWith(ParamArray rows() As String) As String
        ' Naming the file after the account gives each test instance its own CSV.
        Dim csv As String = Path.Combine(Path.GetTempPath(), account & ".csv")
        File.WriteAllLines(csv, {"序號,發票類別,類別名稱,發票期別,字軌,起號,迄號"}.Concat(rows))
        Dim ended As Boolean = False
        Using drv As New UiDriver
            drv.Run(Of frmInvoceC)(Sub(f)
                                       f.lblFile.Text = csv
                                       ' PerformClick raises Click synchronously on the UI thread,
                                       ' so ended is set only if the import returned without an
                                       ' exception.
                                       f.cmdGetNumeric.PerformClick()
                                       ended = True
                                       f.Close()
                                   End Sub)
            Start.Main({"frmInvoceC"})
            Assert.True(ended, "確認 ended in an exception")
            Return drv.Said
        End Using
    End Function

    Private Function Recorded() As String()
        Dim log As String = Path.Combine(Environment.GetEnvironmentVariable("STUB_DATA"), "platform.log")
        ' No log file yet means nothing was registered.
        If Not File.Exists(log) Then Return {}
        ' Each log line starts with the account and a tab, which keeps other runs' lines out.
        Return File.ReadAllLines(log).Where(Function(l) l.StartsWith(account & vbTab)).ToArray()
    End Function

    <Fact>
    Public Sub TwoRangesOfTheCsvAreRegisteredUnderTheLocationsAccount()
        ArrangeLocation(account)
        ' The log records the period without its slash.
        Dim roc As String = period.Replace("/", "")
        ' The second row has type 7, lower-case ab and unpadded 50 and 99; the expected log shows
        ' them as 07, AB and the eight-digit 00000050 and 00000099.
        Dim said As String = RunWith("1,07,一般稅額計算," & period & ",AB,00000000,00000049",
                                     "2,7,一般稅額計算," & period & ",ab,50,99")
        Assert.Equal("電子發票取號設定完成", said)
        Assert.Equal({String.Join(vbTab, account, "AB", "00000000", "00000049", "07", roc),
                      String.Join(vbTab, account, "AB", "00000050", "00000099", "07", roc)}, Recorded())
    End Sub

    <Fact>
    Public Sub AnotherInvoiceTypeStopsTheImportAtItsRow()
        ArrangeLocation(account)
        Dim said As String = RunWith("1,07,一般稅額計算," & period & ",AB,00000000,00000049",
                                     "2,08,特種稅額計算," & period & ",CD,00000000,00000049")
        ' The 08 row stops the import with this message, but the 07 row before it was already
        ' registered, hence exactly one log line.
        Assert.Equal("目前只支援!!發票類別[(7)一般稅額計算]", said)
        Assert.Single(Recorded())
    End Sub

    <Fact>
    Public Sub APeriodAlreadyPastIsRefused()
        ArrangeLocation(account)
        ' Last month, built the same way as period.
        Dim past As String = (Today.AddMonths(-1).Year - 1911) & "/" & Today.AddMonths(-1).ToString("MM")
        Dim said As String = RunWith("1,07,一般稅額計算," & past & ",AB,00000000,00000049")
        Assert.Equal("發票期別:" & past & vbCrLf2 & "已不可變動。", said)
        Assert.Empty(Recorded())
    End Sub

    <Fact>
    Public Sub ALocationWithoutAccountSendsTheUserToTheSettings()
        ArrangeLocation(Nothing)
        Dim said As String = RunWith("1,07,一般稅額計算," & period & ",AB,00000000,00000049")
        Assert.StartsWith("請先至【設定】", said)
        Assert.EndsWith("據點:總店", said)
    End Sub

    <Fact>
    Public Sub ARangeThePlatformRefusesIsReported()
        ArrangeLocation(account)
        ' Start 00000049 is above end 00000000: the range is refused, the message reports nothing
        ' set plus the reason, and the log stays empty.
        Dim said As String = RunWith("1,07,一般稅額計算," & period & ",AB,00000049,00000000")
        Assert.Equal("無資料設定成功." & vbCrLf2 & "發票起號大於迄號。" & vbCrLf, said)
        Assert.Empty(Recorded())
    End Sub

    ''' <summary>
    ''' The load error comes first, and frmInvoceC still opens after it; Said joins the two with a
    ''' line feed.
    ''' </summary>
    <Fact>
    Public Sub ALoadThatFailsIsReported()
        ' With only dbo searched, the options table TBA001 is not found.
        Assert.Equal("relation ""tba001"" does not exist" & vbLf & "frmInvoceC opened",
                     FoundationTests.StartEntry(Of frmInvoceC)("frmInvoceC", Function(s) s & ";Search Path=dbo"))
    End Sub
End Class
