' Serves as a menu window that opens other invoice-related forms as modal dialogs. gHelp copies
' the caller's database object and type/user strings into shared variables, then shows this form
' modally. Three radio buttons work as an accordion: checking one shows only its panel and moves
' the buttons below it so they sit under the visible panel. Each remaining button opens a child
' form modally, with this form as owner.
Imports System.Runtime.InteropServices
Imports DALNOZASlogic


Public Class frmInvoce
    Public BOL1 As Boolean
    ''' <summary>
    ''' Returns True once the dialog has closed normally and False only if ShowDialog throws; the
    ''' ByRef arguments are only read, never written back.
    ''' </summary>
    Public Function gHelp(ByRef DB As ClassDB, ByRef PubDBType1 As String, ByRef refmessage As String, ByRef PubMSCompUser1 As String) As Boolean
        AdoConn1 = DB : PubDBType = PubDBType1 : PubMSCompUser = PubMSCompUser1
        Try
            Me.ShowDialog()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub frmMainprnInvtry_FormClosed(ByVal sender As Object, _
     ByVal e As System.Windows.Forms.FormClosedEventArgs) _
     Handles Me.FormClosed
        ' Disposing here means an instance cannot be shown a second time after closing.
        Me.Dispose()
    End Sub
    Private Sub frmMainprnInvtry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DA1 As New DataTable
        ' When titletype is true, the caption gets a "[form name]" prefix.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        Try
            Me.Icon = AppFromIcon()
            SetFontSize(Me)
            If PubLoginID.Trim <> "" Then
            End If
        Catch ex As Exception
            ' A failure while setting the icon or font reports the error and closes the form.
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            DA1.Dispose()
        End Try

        ToolTip2.SetToolTip(ButtonINV2, "查詢貴公司是否已有工商憑證")
        ms_ttf(Me, "微軟正黑體")
    End Sub
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close() '關閉程式
    End Sub
    Private Sub btnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Stacks the three buttons and places each panel just under its own button. For example,
    ''' ButtonS1.Top 10 and Height 30 give ButtonS2.Top 40 and PanelS1.Top 40.
    ''' </summary>
    Sub DIMSUB()
        ButtonS2.Left = ButtonS1.Left
        ButtonS2.Top = ButtonS1.Top + ButtonS1.Height
        ButtonS3.Left = ButtonS2.Left
        ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
        PanelS1.Left = ButtonS1.Left
        PanelS1.Top = ButtonS1.Top + ButtonS1.Height
        PanelS2.Left = ButtonS2.Left
        PanelS2.Top = ButtonS2.Top + ButtonS2.Height
        PanelS3.Left = ButtonS3.Left
        PanelS3.Top = ButtonS3.Top + ButtonS3.Height
    End Sub
    Sub DIMSUB(ByRef ck1 As RadioButton)
        ' Matches on the control's Name string, so renaming a button makes its case stop matching
        ' without any error.
        Select Case ck1.Name
            Case "ButtonS1"
                ' With PanelS1.Top 40 and Height 200, ButtonS2 moves to 240 and ButtonS3 to 240
                ' plus ButtonS2's height.
                ButtonS2.Top = PanelS1.Top + PanelS1.Height
                ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
            Case "ButtonS2"
                ButtonS2.Left = ButtonS1.Left
                ButtonS2.Top = ButtonS1.Top + ButtonS1.Height
                ButtonS3.Left = PanelS2.Left
                ButtonS3.Top = PanelS2.Top + PanelS2.Height
            Case "ButtonS3"
                ButtonS2.Left = ButtonS1.Left
                ButtonS2.Top = ButtonS1.Top + ButtonS1.Height
                ButtonS3.Left = ButtonS2.Left
                ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
        End Select
    End Sub
    Sub VISSUB(ByVal INT1 As Integer)
        ' Hides all panels first, so any value other than 1 to 3 leaves every panel hidden.
        PanelS1.Visible = False
        PanelS2.Visible = False
        PanelS3.Visible = False
        Select Case INT1
            Case 1
                PanelS1.Visible = True
            Case 2
                PanelS2.Visible = True
            Case 3
                PanelS3.Visible = True
        End Select
    End Sub
    Private Sub ButtonS2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonS3.CheckedChanged, ButtonS2.CheckedChanged, ButtonS1.CheckedChanged
        If ButtonS1.Checked Then
            VISSUB(1)
        ElseIf ButtonS2.Checked Then
            VISSUB(2)
        ElseIf ButtonS3.Checked Then
            VISSUB(3)
        End If
        ' The event fires for both the button losing its check and the one gaining it. Only the
        ' newly checked one drives the layout.
        Dim ck1 As RadioButton = sender
        If ck1.Checked Then DIMSUB(ck1)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonINV2.Click
        Dim FM2 As New frmInvoce1()
        ' Setting Owner keeps the child above this form while ShowDialog blocks until it closes.
        FM2.Owner = Me
        FM2.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonINV1.Click
        Dim FM1 As New frmInvoce0()
        FM1.Owner = Me
        FM1.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonINV4.Click
        Dim FM3 As New frmInvoce3()
        FM3.Owner = Me
        FM3.ShowDialog()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonINV6.Click
        Dim FM3 As New frmInvoce9()
        FM3.Owner = Me
        FM3.ShowDialog()
    End Sub

    Private Sub SHOW_BUTTON(ByVal BOL1 As Boolean)
        ButtonINV3.Visible = BOL1
        PictureBoxINV3.Visible = BOL1
        ButtonINV4.Visible = BOL1
        PictureBoxINV4.Visible = BOL1
        PictureBoxINV5.Visible = BOL1
        ButtonINV6.Visible = BOL1
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FM9 As New frmInvoceC()
        FM9.Owner = Me
        FM9.ShowDialog()
    End Sub

    Private Sub ButtonINV3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonINV3.Click
        Dim FM9 As New frmInvoce2()
        FM9.Owner = Me
        FM9.ShowDialog()
    End Sub

End Class
