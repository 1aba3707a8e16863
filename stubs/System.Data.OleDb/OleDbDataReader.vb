' Stand-in for System.Data.OleDb (see OleDbConnection.vb): reads the rows of a SQLite query.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb
    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly _inner As SqliteDataReader

        Friend Sub New(ByVal inner As SqliteDataReader)
            _inner = inner
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return _inner.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return _inner.Read()
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return _inner.GetValue(ordinal)
        End Function

        Public Function GetInt32(ByVal ordinal As Integer) As Integer
            Return _inner.GetInt32(ordinal)
        End Function

        Public Sub Close()
            _inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _inner.Dispose()
        End Sub
    End Class
End Namespace
