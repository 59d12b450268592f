''' <summary>
''' 帳務處理函數: the ERP's accounting helpers this module calls.
''' </summary>
Partial Public Class Bislogic
    ''' <summary>
    ''' Traditional Chinese to Simplified, for fw() when PuC153 is "A".
    ''' </summary>
    Public Function pu_twcn(ByVal cText As String) As String
        Return StrConv(cText, VbStrConv.SimplifiedChinese, &H404)
    End Function

    ''' <summary>
    ''' Recalculates the header totals of document strA01 from its lines (TBB013, same A01 and
    ''' store): C17 the sum of all line amounts C03, C18 the sum of the cash lines (C05 "Y").
    ''' Runs on the caller's command, inside its transaction; a failure returns False and its text.
    ''' </summary>
    Public Function fun_tbb012UpSum(ByRef DB As ClassDB, ByVal strA01 As String, ByRef ErrMessage As String) As Boolean
        Dim dtSum As New DataTable
        Try
            DB.objCmd.Parameters.Clear()
            DB.objCmd.CommandText = "select a.A02," & Ft_IIF_ISnull_Sum("b.C03") & " as C17," & _
                Ft_IIF_ISnull_Sum(Ft_IIF("b.C05='Y'", "b.C03", "0")) & " as C18" & _
                " from TBB012 a left join TBB013 b on b.A01=a.A01 and b.A02=a.A02 where a.A01=? group by a.A02"
            DB.objCmd.Parameters.AddWithValue("@A01", strA01)
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(dtSum)
            DB.objCmd.Parameters.Clear()
            For Each row As DataRow In dtSum.Rows
                DB.objCmd.CommandText = "update TBB012 set C17=?, C18=? where A01=? and A02=?"
                DB.objCmd.Parameters.AddWithValue("@C17", row("C17"))
                DB.objCmd.Parameters.AddWithValue("@C18", row("C18"))
                DB.objCmd.Parameters.AddWithValue("@A01", strA01)
                DB.objCmd.Parameters.AddWithValue("@A02", row("A02"))
                DB.objCmd.ExecuteNonQuery()
                DB.objCmd.Parameters.Clear()
            Next
            ErrMessage = ""
            Return True
        Catch ex As Exception
            DB.objCmd.Parameters.Clear()
            ErrMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the documents of type strType (C10) made from document str單號 (C11) in store
    ''' str店號, with their lines. Runs on the caller's command, inside its transaction; a failure
    ''' returns False and its text.
    ''' </summary>
    Public Function fun_tbb012DEL(ByRef DB As ClassDB, ByVal strType As String, ByVal str單號 As String, ByVal str店號 As String, ByRef ErrMessage As String) As Boolean
        Try
            DB.objCmd.Parameters.Clear()
            DB.objCmd.CommandText = "delete from TBB013 where A02=? and A01 in (select A01 from TBB012 where C10=? and C11=? and A02=?)"
            DB.objCmd.Parameters.AddWithValue("@A02", str店號)
            DB.objCmd.Parameters.AddWithValue("@C10", strType)
            DB.objCmd.Parameters.AddWithValue("@C11", str單號)
            DB.objCmd.Parameters.AddWithValue("@A02h", str店號)
            DB.objCmd.ExecuteNonQuery()
            DB.objCmd.Parameters.Clear()
            DB.objCmd.CommandText = "delete from TBB012 where C10=? and C11=? and A02=?"
            DB.objCmd.Parameters.AddWithValue("@C10", strType)
            DB.objCmd.Parameters.AddWithValue("@C11", str單號)
            DB.objCmd.Parameters.AddWithValue("@A02", str店號)
            DB.objCmd.ExecuteNonQuery()
            DB.objCmd.Parameters.Clear()
            ErrMessage = ""
            Return True
        Catch ex As Exception
            DB.objCmd.Parameters.Clear()
            ErrMessage = ex.Message
            Return False
        End Try
    End Function
End Class
