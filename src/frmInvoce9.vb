''' <summary>
''' User step 5: lists the company's applications; 確認 records that the chosen one has mailed its
''' documents to apply for its formal invoice number tracks (stage 6).
''' </summary>
Public Class frmInvoce9
    Inherits frmInvoce3

    Public Sub New()
        Stage = "6"
        Summary = "寄送文件,申請正式字軌"
        Me.Name = "frmInvoce9"
        Me.Text = "申請正式字軌"
        Label1.Text = "請寄送文件申請正式字軌，寄出後請選擇案件並按確認。"
    End Sub
End Class
