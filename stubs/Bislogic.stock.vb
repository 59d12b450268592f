' Stand-in for the ERP's stock engine (進銷庫存), which the host program holds and this module does
' not: it lets the module's code run and changes no stock.
Partial Public Class Bislogic
    Public Function fun_stockEdit(ByRef DB As ClassDB, ByVal strType As String, ByVal strTable As String, ByVal leInto As Boolean, ByVal intpn As Integer, ByVal str單號 As String, ByVal str店號 As String, ByVal strLoginID As String, ByRef ErrMessage As String) As Boolean
        ErrMessage = ""
        Return True
    End Function
End Class
