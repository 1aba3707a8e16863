' Stand-in for System.Data.OleDb (see OleDbConnection.vb): runs its text on the SQLite file, with
' Access's #yyyy-MM-dd# date literals written as SQLite text dates.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb
    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection()

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Friend Function ToSqlite() As SqliteCommand
            Dim result As New SqliteCommand(Regex.Replace(CommandText, "#(\d{4}-\d\d-\d\d)#", "'$1'"), Connection?.Inner)
            For Each parameter As OleDbParameter In Parameters
                result.Parameters.Add(parameter.ToSqlite())
            Next
            Return result
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = ToSqlite()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using command As SqliteCommand = ToSqlite()
                Return command.ExecuteScalar()
            End Using
        End Function
    End Class
End Namespace
