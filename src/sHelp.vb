' Shows a modal lookup dialog: gHelp fills a DataTable from the given SQL through AdoConn1, binds
' it through myRS to the grid, labels and formats the columns, then shows the form. A double-click
' on a row sets the position and lReturn, after which gHelp copies that row into aRet. The form
' disposes itself in Finally, so each instance serves one call.
Imports System.Data.SqlClient
Public Class sHelp
    Dim lReturn As Boolean
    Dim aReturn() As String
    Dim mydt As New DataTable

    Public Sub New()
        InitializeComponent()
        ' Mono rebinds a grid when its window is made and rebuilds the generated columns, which would
        ' drop the captions, formats and hidden columns gHelp sets before ShowDialog; so it is made here.
        Dim hWnd As IntPtr = DataGridView1.Handle
    End Sub

    ''' <summary>
    ''' cFname and rColLen are read from index 1, so element i+1 describes grid column i; aRet is
    ''' filled from index 1 with column i-1. For cFname with upper bound 3, columns 0 to 2 get
    ''' captions cFname(1) to cFname(3).
    ''' </summary>
    Function gHelp(ByVal cHname As String, ByVal rStr As String, ByVal cFname() As String, ByVal rColLen() As String, ByRef aRet() As String) As Boolean
        lReturn = False
        Me.Text = cHname
        Try
            mydt.Clear()
            AdoConn1.objCmd.CommandText = rStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            If myRS.Count > 0 Then
                DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
                DataGridView1.Width = Me.Width - 10
                DataGridView1.Height = Me.Height - 35
                DataGridView1.DataSource = myRS.DataSource
                With DataGridView1
                    .RowHeadersWidth = 25
                    For i As Integer = 0 To UBound(cFname) - 1
                        .Columns(i).HeaderText = cFname(i + 1)
                        .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                        ' 'Y' applies the numeric grid format and centers; 'N' only centers; any
                        ' other code leaves the column as generated.
                        If Trim(rColLen(i + 1) & "") <> "" Then
                            Select Case Trim(rColLen(i + 1) & "")
                                Case "Y"
                                    .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                Case "N"
                                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End Select
                        End If
                    Next
                    ' With one described column, it spans the grid width less 50 pixels instead of
                    ' autosizing.
                    If UBound(cFname) = 1 Then
                        .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                        .Columns(0).Width = DataGridView1.Width - 50
                    End If
                End With
                Me.ShowDialog()
                ' lReturn is set only by a double-click on a data row; closing otherwise returns
                ' False with aRet untouched.
                If lReturn Then
                    For i As Integer = 1 To UBound(aRet)
                        aRet(i) = myRS.Current(i - 1) & ""
                    Next
                End If
            Else
                ' Raising the error fills Err.Description for the message box in Catch.
                Err.Description = LanguageText("1297")
                Err.Raise(1)
            End If
        Catch ex As Exception
            MsgBox(Err.Description, , LanguageText("1298"))
        Finally
            mydt.Dispose()
            Me.Dispose()
        End Try
        Return lReturn
    End Function

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex >= 0 Then
            myRS.Position = e.RowIndex
            lReturn = True
        End If
        Me.Close()
    End Sub

    Private Sub sHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)
    End Sub
End Class
