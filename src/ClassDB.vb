Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class ClassDB
    Dim strConnTemp As String 'DataBase文字串
    Public Cn As New OleDbConnection
    Public objCmd As New OleDbCommand
    Public objAdapt As New OleDbDataAdapter

    Public Sub New(ByVal rDataBase As String)
        strConnTemp = rDataBase
    End Sub

    ''' <summary>
    ''' Members end as Nothing, so this instance cannot be reopened or closed a second time.
    ''' </summary>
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
            ' 600 seconds is ten minutes, set only on objCmd after the connection opens.
            objCmd.CommandTimeout = 600
            Return True
        Catch ex As Exception
            ' Open does not throw. Callers check False and read rMsg.
            rMsg = Err.Description
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs the query on DB's own command, so it joins DB's open transaction. rMsg ends as "" on
    ''' success and as the error text on failure, with an empty table returned.
    ''' </summary>
    Public Function GetDataTable(ByRef DB As ClassDB, ByVal strSql As String, ByRef rMsg As String) As DataTable
        Dim dt As New DataTable
        Try
            DB.objCmd.CommandText = strSql
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(dt)
            rMsg = ""
        Catch ex As Exception
            rMsg = ex.Message
        End Try
        Return dt
    End Function

End Class
