''' <summary>
''' User step 1: links to the government's inquiry page, where the company checks whether it already
''' holds a business certificate. It writes no stage.
''' </summary>
Public Class frmInvoce1
    Private Sub frmCardMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

    Private Sub frmCardMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = MBastIn.AppFromIcon()
        SetFontSize(Me)
        If PubLoginID.Trim() <> "" Then
        End If
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Fun_App.GetWeb("https://moeaca.nat.gov.tw/PEXE_MOEACA/ChkCertByOID.CEXE", False)
    End Sub
End Class
