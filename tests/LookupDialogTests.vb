' Runs the lookup dialogs through Start.Main as the host would and checks the text each entry
' hands back, read from UiDriver.Messages. Queued UiDriver steps work each dialog. Raise reaches a
' control's protected On... method by reflection, so a double-click, key-up or date pick arrives
' as if from the user. Where a test starts an entry twice, the first step picks a row or day and
' the second closes or cancels. Messages then holds the picked value followed by the value the
' entry was given.
Imports System.Reflection

''' <summary>
''' The lookup dialogs as the start opens them for the host: GetHelp (sHelp), sHelpSEL and SelectDate (UseDate).
''' </summary>
Public Class LookupDialogTests
    ' Plays a user's mouse or key on a control: its protected On... method raises the event.
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        ' Steps run on the UI thread, so the handler runs there too, with e as its only argument.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Private Shared Sub Staff()
        Db.Exec("delete from TBA007")
        ' E09 has C22 set and is expected to be left out of the list; the name handed back is C02
        ' (小李), not C26.
        Db.Exec("insert into TBA007 (A01, C02, C22, C26) values ('E01','小王','','王大明'), ('E02','小李','','李小華'), ('E09','老張','2020/01/01','張三')")
    End Sub

    <Fact>
    Public Sub GetHelpStaffReturnsDoubleClickedCodeAndNameOrCData1OnCancel()
        Staff()
        Dim title As String = "", header As String = "", codes As String = ""
        Using drv As New UiDriver
            drv.Run(Of sHelp)(Sub(f)
                                  title = f.Text
                                  header = f.DataGridView1.Columns(1).HeaderText
                                  codes = String.Join(",", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
                                  ' Row index 1 is E02, the second row listed.
                                  Raise(f.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 1))
                              End Sub)
            Start.Main({"GetHelp", "1", "1.2", "E"})
            ' The second run closes without picking, so the entry hands back E, the value it was
            ' given.
            drv.Run(Of sHelp)(Sub(f) f.Close())
            Start.Main({"GetHelp", "1", "1.2", "E"})
            ' Code and name come joined by |_|.
            Assert.Equal({"E02|_|小李", "E"}, drv.Messages)
        End Using
        Assert.Equal("人員資料", title)
        Assert.Equal("顯示名稱", header)
        Assert.Equal("E01,E02", codes)
    End Sub

    <Fact>
    Public Sub SHelpSelPaymentFiltersByKeywordAndLeavesOutStoredValueAndMultiPay()
        Db.Exec("delete from TBB009AC")
        ' The last two rows take their codes from PubAR儲值抵扣 and PubAR多種支付, the ones the dialog
        ' must leave out.
        Db.Exec("insert into TBB009AC (A01, C01, C02) values ('00001','現金','Y'), ('00002','信用卡','N'), ('00003','信用點數','N'), (?,'信用儲值','N'), (?,'多種支付','N')", PubAR儲值抵扣, PubAR多種支付)
        Dim all As String = "", found As String = ""
        Using drv As New UiDriver
            drv.Run(Of sHelpSEL)(Sub(f)
                                     Dim names = Function() String.Join(",", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value))
                                     all = names()
                                     ' Typing 信 and raising KeyUp filters the grid; 信用儲值 matches
                                     ' too but stays excluded.
                                     f.TxtA01.Text = "信"
                                     Raise(f.TxtA01, "OnKeyUp", New KeyEventArgs(Keys.None))
                                     found = names()
                                     ' Row 1 of the filtered grid is 信用點數, code 00003.
                                     Raise(f.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 1))
                                 End Sub)
            Start.Main({"sHelpSEL", "TBB009AC"})
            ' One message: True, a space, then code, name and C02 joined by |_|.
            Assert.Equal("True 00003|_|信用點數|_|N", drv.Said)
        End Using
        Assert.Equal("現金,信用卡,信用點數", all)
        Assert.Equal("信用卡,信用點數", found)
    End Sub

    <Fact>
    Public Sub SelectDateReturnsThePickedDayOrTheGivenOneOnCancel()
        Dim opened As Date
        Using drv As New UiDriver
            drv.Run(Of UseDate)(Sub(f)
                                    opened = f.MonthCalendar1.SelectionStart
                                    ' The pick is raised as a one-day range, as the calendar
                                    ' raises it for a click.
                                    Raise(f.MonthCalendar1, "OnDateSelected", New DateRangeEventArgs(#3/22/2024#, #3/22/2024#))
                                End Sub)
            Start.Main({"SelectDate", "2024/03/15"})
            ' Closing without a pick hands back the day given, 2024/03/15.
            drv.Run(Of UseDate)(Sub(f) f.ButtonClose.PerformClick())
            Start.Main({"SelectDate", "2024/03/15"})
            Assert.Equal({"2024/03/22", "2024/03/15"}, drv.Messages)
        End Using
        ' The calendar opened on the day given.
        Assert.Equal(#3/15/2024#, opened)
    End Sub

    <Fact>
    Public Sub GetHelpWithNoRowsShowsNoDataAndReturnsCData1()
        Staff()
        Using drv As New UiDriver(20)
            Start.Main({"GetHelp", "1", "1.2", "X"})
            ' No step is queued: the entry shows LanguageText 1297, then hands back X, the value
            ' it was given.
            Assert.Equal({LanguageText("1297"), "X"}, drv.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SHelpSelRefusesAnUnknownCIn()
        Using drv As New UiDriver(20)
            Start.Main({"sHelpSEL", "TBA999"})
            ' An unknown table gets the developer notice, then False with an empty value.
            Assert.Equal({"開發人員注意，參數送錯!!", "False "}, drv.Messages)
        End Using
    End Sub
End Class
