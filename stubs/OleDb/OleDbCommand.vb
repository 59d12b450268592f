' Stand-in for OLE DB over PostgreSQL: OleDbCommand, its positional parameters and OleDbException, over Npgsql.
' After an UPDATE or INSERT the table is put back in its primary key's order, as SQL Server keeps a table in
' its clustered key's order, so a query without ORDER BY finds an updated row at the same place.
Imports System.Collections.ObjectModel
Imports System.Data
Imports System.Data.Common
Imports Npgsql
Imports NpgsqlTypes

Namespace BRASANOR

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public Property CommandTimeout As Integer = 30
        Public ReadOnly Property Parameters As New OleDbParameterCollection()

        Public Function ExecuteNonQuery() As Integer
            Return Run("ExecuteNonQuery", Function(c)
                                              Dim n = c.ExecuteNonQuery()
                                              For Each t In SqlDialect.WrittenTables(c.CommandText)
                                                  Using k As New NpgsqlCommand("select public.keep_key_order(to_regclass(@t))", c.Connection, c.Transaction)
                                                      k.Parameters.AddWithValue("t", t)
                                                      k.ExecuteNonQuery()
                                                  End Using
                                              Next
                                              Return n
                                          End Function)
        End Function

        ' Nothing when there is no row, DBNull.Value when the first column is NULL.
        Public Function ExecuteScalar() As Object
            Return Run("ExecuteScalar", Function(c) c.ExecuteScalar())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' Runs f on an Npgsql command made from this one; a PostgreSQL error comes out as an OleDbException
        ' whose Message is PostgreSQL's message text.
        Friend Function Run(Of T)(method As String, f As Func(Of NpgsqlCommand, T)) As T
            Dim c = ToNpgsql(method)
            Try
                Return f(c)
            Catch ex As PostgresException
                Throw New OleDbException(ex.MessageText, ex)
            Finally
                c.Dispose()
            End Try
        End Function

        Private Function ToNpgsql(method As String) As NpgsqlCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException(method & ": Connection property has not been initialized or the connection is not open.")
            End If
            ' As OLE DB: a pending transaction must be the command's; a completed one left in Transaction is ignored.
            Dim pending = Connection.CurrentTransaction
            If pending IsNot Nothing AndAlso Transaction IsNot pending Then
                Throw New InvalidOperationException(method & " requires the command to have a transaction when the connection assigned to the command is in a pending local transaction.  The Transaction property of the command has not been initialized.")
            End If
            Dim marks As Integer
            Dim c As New NpgsqlCommand(SqlDialect.Rewrite(CommandText, marks), Connection.Npg)
            If pending IsNot Nothing Then c.Transaction = pending.Npg
            c.CommandTimeout = CommandTimeout
            If marks > Parameters.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
            ' The i-th ? became @p{i}; parameter names are ignored, as by OLE DB.
            For i = 0 To marks - 1
                Dim value = If(Parameters(i).Value, DBNull.Value)
                Dim p As New NpgsqlParameter("p" & (i + 1), value)
                ' Text goes as an untyped literal, so PostgreSQL converts it to the column's type as SQL Server would.
                If TypeOf value Is String Then p.NpgsqlDbType = NpgsqlDbType.Unknown
                c.Parameters.Add(p)
            Next
            Return c
        End Function
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String = ""
        Public Property Value As Object

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    ' Positional: the n-th parameter fills the n-th ? of CommandText.
    Public Class OleDbParameterCollection
        Inherits Collection(Of OleDbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, value)
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbException
        Inherits DbException

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace
