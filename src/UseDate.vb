''' <summary>
''' The calendar dialog of ShowHelp.SelectDate (取日曆): a click on a day picks it and closes.
''' </summary>
Public Class UseDate
    Dim lReturn As Boolean
    Dim dPicked As Date

    ''' <summary>
    ''' Opens at startDate (yyyy/MM/dd); a picked day comes back in c_T as yyyy/MM/dd, and closing
    ''' without a pick leaves c_T as it was.
    ''' </summary>
    Public Sub SelectFormDate(ByVal startDate As String, ByRef c_T As String, ByVal strUser As String)
        lReturn = False
        MonthCalendar1.SetDate(CDate(startDate))
        ShowDialog()
        If lReturn Then c_T = Fun_Days.FormatDay(dPicked, "yyyy/MM/dd")
    End Sub

    Private Sub UseDate_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub UseDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub MonthCalendar1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        dPicked = e.Start
        lReturn = True
        Me.Close()
    End Sub

    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
End Class
