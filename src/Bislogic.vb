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
End Class
