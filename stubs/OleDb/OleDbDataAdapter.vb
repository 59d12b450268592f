' Stand-in for OLE DB over PostgreSQL: OleDbDataAdapter, filling through Npgsql's data adapter.
Imports System.Data
Imports Npgsql

Namespace BRASANOR

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        ' Adds the rows (and any missing columns) to dataTable. PostgreSQL returns unquoted names in lower
        ' case (a01); DataTable finds them by "A01" too, as its column lookup ignores case.
        Public Function Fill(dataTable As DataTable) As Integer
            If SelectCommand Is Nothing Then Throw New InvalidOperationException("Fill: SelectCommand property has not been initialized.")
            Return SelectCommand.Run("Fill", Function(c)
                                                 Using adapter As New NpgsqlDataAdapter(c)
                                                     Return adapter.Fill(dataTable)
                                                 End Using
                                             End Function)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
