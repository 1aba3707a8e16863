' Stand-in for System.Data.OleDb, which Mono does not have: the local Access database runs on a
' SQLite file through Mono.Data.Sqlite. The connection string's "Data Source=" names the file, or
' the whole string does where it holds no keys. A missing file is not created: Open fails.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb
    Public Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Inner = New SqliteConnection("Data Source=" & FileName(connectionString) & ";FailIfMissing=True")
        End Sub

        Private Shared Function FileName(ByVal connectionString As String) As String
            Dim text As String = If(connectionString, "")
            Dim source As Match = Regex.Match(text, "data source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            Return If(source.Success, source.Groups(1).Value, text).Trim()
        End Function

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class
End Namespace
