' A modal dialog that stacks three radio buttons with a panel under each and opens other invoice
' forms from its buttons. gHelp stores the caller's connection and settings in AdoConn1, PubDBType
' and PubMSCompUser, then blocks on ShowDialog until the form closes. Checking a radio button
' shows only its matching panel, then moves the buttons below it so the visible panel sits between
' its own button and the next one. Panel positions come from the parameterless DIMSUB, which the
' button-moving overload reads but never changes.
Imports System.Windows.Forms

Imports EZTSlogic.Fun_DB
Imports EZTSlogic.Fun_Data
Imports EZTSlogic.Fun_Files
Imports BRASANOR.Fun_Days
Imports BRASANOR.Fun_frmAuto


Public Class frmInvoce00
    ''' <summary>
    ''' Returns True once the dialog has closed without ShowDialog throwing, otherwise False. The
    ''' ByRef arguments are only read, and refmessage is never used.
    ''' </summary>
    Function gHelp _
 (ByRef DB As EZTSlogic.ClassDB _
, ByRef PubDBType1 As String _
, ByRef refmessage As String _
, ByRef PubMSCompUser1 As String) As Boolean

        AdoConn1 = DB
        PubDBType = PubDBType1
        PubMSCompUser = PubMSCompUser1

        Try
            Me.ShowDialog()

            gHelp = True
        Catch ex As Exception
            gHelp = False
        End Try

    End Function

    Private Sub frmMainprnInvtry_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means each instance serves a single ShowDialog call.
        Me.Dispose()
    End Sub

    Private Sub frmMainprnInvtry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mydatatable As New System.Data.DataTable

        ' When titletype is True, the form's name in brackets goes before the caption.
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        Try

            Me.Icon = AppFromIcon()
            Call SetFontSize(Me)
            If PubLoginID.Trim <> "" Then


            End If

' Jumping to loads runs the Finally block first, then the font and caption steps.
GoTo loads


        Catch ex As Exception

            ShowMsg(Me, ex, Err, "", False)
            Me.Close()

' The error path also reaches loads, so the font and caption are still set after Me.Close is
' requested.
GoTo loads

        Finally
            mydatatable.Dispose()

        End Try

loads:
        Call ms_ttf(Me, "微軟正黑體")
        ' Appended last, so this note follows any name prefix added at the start of Load.
        Me.Text = Me.Text & fw(" (已有工商憑證IC卡用戶請跳過本步驟)")
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub btnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Each control's Top is the previous control's Top plus its Height. Each panel lands directly
    ''' under its own button, so panels overlap the later buttons until the other overload moves
    ''' them.
    ''' </summary>
    Public Sub DIMSUB()
        ButtonS2.Left = ButtonS1.Left
        ButtonS2.Top = ButtonS1.Top + ButtonS1.Height

        ButtonS3.Left = ButtonS2.Left
        ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
        '-----------
        PanelS1.Left = ButtonS1.Left
        PanelS1.Top = ButtonS1.Top + ButtonS1.Height

        PanelS2.Left = ButtonS2.Left
        PanelS2.Top = ButtonS2.Top + ButtonS2.Height

        PanelS3.Left = ButtonS3.Left
        PanelS3.Top = ButtonS3.Top + ButtonS3.Height

    End Sub
    ''' <summary>
    ''' Only Top and Left of ButtonS2 and ButtonS3 change here. Example for ButtonS1: if PanelS1.Top
    ''' is 40 and its Height is 100, ButtonS2 moves to 140, and ButtonS3 moves to 140 plus
    ''' ButtonS2's height.
    ''' </summary>
    Public Sub DIMSUB(ByRef ck1 As System.Windows.Forms.RadioButton)

        Select Case ck1.Name

            Case "ButtonS1"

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

    ''' <summary>
    ''' Hiding all three panels first leaves at most one visible. Any value other than 1 to 3 leaves
    ''' all of them hidden.
    ''' </summary>
    Public Sub VISSUB(ByVal INT1 As Integer)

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
    ''' <summary>
    ''' Fires both for the button being unchecked and for the one being checked. Panel visibility
    ''' follows whichever button is now checked.
    ''' </summary>
    Private Sub ButtonS2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonS1.CheckedChanged _
    , ButtonS2.CheckedChanged _
    , ButtonS3.CheckedChanged

        If ButtonS1.Checked = True Then
            Call VISSUB(1)
        ElseIf ButtonS2.Checked = True Then
            Call VISSUB(2)
        ElseIf ButtonS3.Checked = True Then
            Call VISSUB(3)
        End If

        Dim CK1 As System.Windows.Forms.RadioButton

        CK1 = sender
        ' Only the newly checked sender moves the buttons, so the uncheck event does not
        ' reposition them.
        If CK1.Checked = True Then Call DIMSUB(CK1)

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim A As New BRASANOR.frmInvoce1
        A.Owner = Me
        A.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim A As New BRASANOR.frmInvoce0
        A.Owner = Me
        A.ShowDialog()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim A As New BRASANOR.frmInvoce2
        A.Owner = Me
        A.ShowDialog()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim A As New BRASANOR.frmInvoce3
        A.Owner = Me
        A.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim A As New BRASANOR.frmInvoce4
        A.Owner = Me
        A.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each click creates a new form owned by this one and blocks until that form closes.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim A As New BRASANOR.frmInvoce5
        A.Owner = Me
        A.ShowDialog()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim A As New BRASANOR.frmInvoce6
        A.Owner = Me
        A.ShowDialog()

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim A As New BRASANOR.frmInvoce7
        A.Owner = Me
        A.ShowDialog()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim A As New BRASANOR.frmInvoce8
        A.Owner = Me
        A.ShowDialog()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim A As New BRASANOR.frmInvoce32
        A.Owner = Me
        A.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens a fresh frmInvoce4, the same form type that Button4_Click would create.
    ''' </summary>
    Private Sub ButtonINV5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonINV5.Click
        Dim A As New BRASANOR.frmInvoce4
        A.Owner = Me
        A.ShowDialog()

    End Sub

    Private Sub ButtonINV7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonINV7.Click
        Dim A As New BRASANOR.frmInvoceB
        A.Owner = Me
        A.ShowDialog()

    End Sub
End Class
