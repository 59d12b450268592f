' Stand-in for OLE DB over PostgreSQL: OleDbConnection and OleDbTransaction, handing the work to Npgsql.
Imports System.Data
Imports System.Data.Common
Imports Npgsql

Namespace BRASANOR

    Public Class OleDbConnection
        Implements IDisposable

        ' Databases this process has already given the T-SQL helpers (SqlDialect.SetUpSql).
        Private Shared ReadOnly SetUpDone As New HashSet(Of String)

        Public Property ConnectionString As String = ""
        Friend Npg As NpgsqlConnection
        ' The pending local transaction, Nothing when there is none.
        Friend CurrentTransaction As OleDbTransaction

        Public ReadOnly Property State As ConnectionState
            Get
                If Npg Is Nothing Then Return ConnectionState.Closed
                Return Npg.State
            End Get
        End Property

        Public Sub Open()
            If State <> ConnectionState.Closed Then Throw New InvalidOperationException("The connection is already open.")
            Dim builder = ToNpgsql(ConnectionString)
            Npg = New NpgsqlConnection(builder.ConnectionString)
            ' Unlike the OLE DB class, the first Open for each host, port and database in this
            ' process also runs the compatibility script before the connection is handed back.
            Dim key = builder.Host & ":" & builder.Port & "/" & builder.Database
            Try
                Npg.Open()
                SyncLock SetUpDone
                    If Not SetUpDone.Contains(key) Then
                        Using cmd As New NpgsqlCommand(SqlDialect.SetUpSql, Npg)
                            cmd.ExecuteNonQuery()
                        End Using
                        SetUpDone.Add(key)
                    End If
                End SyncLock
            Catch ex As PostgresException
                Close()
                Throw New OleDbException(ex.MessageText, ex)
            End Try
        End Sub

        Public Sub Close()
            CurrentTransaction = Nothing ' closing rolls back, as on SQL Server
            If Npg IsNot Nothing Then Npg.Dispose()
            Npg = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            If State <> ConnectionState.Open Then Throw New InvalidOperationException("BeginTransaction requires an open connection.")
            If CurrentTransaction IsNot Nothing Then Throw New InvalidOperationException("OleDbConnection does not support parallel transactions.")
            CurrentTransaction = New OleDbTransaction(Me, Npg.BeginTransaction())
            Return CurrentTransaction
        End Function

        ' "Provider=SQLOLEDB;Data Source=host[,port];Initial Catalog=db;User ID=u;Password=p" in Npgsql's keys.
        ' Provider and the keys Npgsql lacks (or cannot read) are dropped.
        Friend Shared Function ToNpgsql(oleDb As String) As NpgsqlConnectionStringBuilder
            Dim source As New DbConnectionStringBuilder() With {.ConnectionString = oleDb}
            Dim npg As New NpgsqlConnectionStringBuilder()
            For Each key As String In source.Keys
                Dim value = Convert.ToString(source(key))
                Select Case key.ToLowerInvariant()
                    ' Provider is ignored, so any provider name or none at all is accepted,
                    ' whereas System.Data.OleDb refuses a connection string that names no
                    ' provider.
                    Case "provider"
                    Case "data source", "server", "address", "addr"
                        Dim parts = value.Split(","c)
                        Dim host = parts(0).Split("\"c)(0).Trim() ' a SQL Server instance name has no meaning here
                        npg.Host = If(host = "." OrElse host.ToLowerInvariant() = "(local)", "localhost", host)
                        If parts.Length > 1 Then npg.Port = Integer.Parse(parts(1).Trim())
                    Case "initial catalog", "database"
                        npg.Database = value
                    Case "user id", "uid", "user", "username"
                        npg.Username = value
                    Case "password", "pwd"
                        npg.Password = value
                    Case Else
                        Try
                            npg(key) = value
                        Catch ex As Exception ' a key Npgsql lacks, or a value it cannot read (Integrated Security=SSPI)
                        End Try
                End Select
            Next
            Return npg
        End Function
    End Class

    Public Class OleDbTransaction

        Friend ReadOnly Npg As NpgsqlTransaction
        Private _connection As OleDbConnection ' Nothing once committed or rolled back

        Friend Sub New(connection As OleDbConnection, npg As NpgsqlTransaction)
            _connection = connection
            Me.Npg = npg
        End Sub

        Public Sub Commit()
            Finish(AddressOf Npg.Commit)
        End Sub

        Public Sub Rollback()
            Finish(AddressOf Npg.Rollback)
        End Sub

        Private Sub Finish(commitOrRollback As Action)
            If _connection Is Nothing Then Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
            commitOrRollback()
            If _connection.CurrentTransaction Is Me Then _connection.CurrentTransaction = Nothing
            _connection = Nothing
        End Sub
    End Class

End Namespace
