Public Class afrmTest
    Function gHelp(ByRef DB As EZTSlogic.ClassDB, ByRef refmessage As String) As Boolean
        Fun_Days.AdoConn1 = DB '資料庫設定
        Try

            Dim tTable As New DataTable
            Dim sSql As String

            sSql = " select * from TBA021 "
            Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, sSql, refmessage)
            ' A non-empty message means the load failed; raising here jumps to Catch, so the
            ' dialog never opens and False is returned with the message.
            If refmessage.Trim <> "" Then
                Err.Description = refmessage
                Err.Raise(1)
            End If

            Me.ShowDialog()
            Return True
        Catch ex As Exception
            refmessage = Err.Description
            Return False
        End Try
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub
End Class
