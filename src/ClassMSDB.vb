' Holds one SQL Server connection together with a command and adapter that share it. Open must
' succeed before the command is used. Close disposes all three and sets them to Nothing, so the
' instance cannot be opened again.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class ClassMSDB
    Dim strConnTemp As String 'DataBase文字串
    Public Cn As New SqlConnection 'sql cn
    Public objCmd As New SqlCommand
    Public objAdapt As New SqlDataAdapter

    Public Sub New(ByVal rDataBase As String)
        strConnTemp = rDataBase
    End Sub

    Public Function Close()
        objAdapt.Dispose()
        objCmd.Dispose()
        Cn.Close()
        Cn.Dispose()
        objAdapt = Nothing
        objCmd = Nothing
        Cn = Nothing
        GC.Collect()
        Return ""
    End Function

    Public Function Open(ByRef rMsg As String) As Boolean
        Try
            Cn.ConnectionString = strConnTemp
            Cn.Open()
            objCmd.Connection = Cn
            ' The timeout is in seconds.
            objCmd.CommandTimeout = 600
            Return True
        Catch ex As Exception
            rMsg = Err.Description
            Return False
        End Try
    End Function

End Class
