''' <summary>
''' The test database: a ClassDB opened as the start opens it, and plain statements for arranging rows.
''' </summary>
Public Module Db
    Public Function Connect() As ClassDB
        Dim conn As New ClassDB(BRASANOR.My.MySettings.Default.ConnectionString)
        Dim msg As String = ""
        If Not conn.Open(msg) Then Throw New InvalidOperationException(msg)
        Return conn
    End Function

    ''' <summary>
    ''' Runs sql with its ? placeholders taken from values, in order.
    ''' </summary>
    Public Function Exec(ByVal sql As String, ParamArray values() As Object) As Integer
        Return Run(sql, values, Function(c) c.objCmd.ExecuteNonQuery())
    End Function

    Public Function Scalar(ByVal sql As String, ParamArray values() As Object) As String
        Return Run(sql, values, Function(c) c.objCmd.ExecuteScalar() & "")
    End Function

    Private Function Run(Of T)(ByVal sql As String, ByVal values() As Object, ByVal work As Func(Of ClassDB, T)) As T
        Dim conn As ClassDB = Connect()
        Try
            conn.objCmd.CommandText = sql
            For Each v As Object In values
                conn.objCmd.Parameters.AddWithValue("@p" & conn.objCmd.Parameters.Count, v)
            Next
            Return work(conn)
        Finally
            conn.Close()
        End Try
    End Function
End Module
