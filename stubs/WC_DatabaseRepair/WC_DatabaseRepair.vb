' Stand-in for the outside WC_DatabaseRepair library, whose CompactJetDatabase compacts the local
' Access database file into a new file. Here that database is a SQLite file (see the OleDb
' stand-in), so it is compacted with SQLite's VACUUM INTO; a SQLite file has no password.
Imports Mono.Data.Sqlite

Namespace WC_DatabaseRepair
    Public Class WC_DatabaseRepair
        Public Function CompactJetDatabase(ByVal source As String, ByVal destination As String, ByVal password As String) As Boolean
            Try
                Using connection As New SqliteConnection("Data Source=" & source & ";FailIfMissing=True")
                    connection.Open()
                    Using command As New SqliteCommand("VACUUM INTO @destination", connection)
                        command.Parameters.AddWithValue("@destination", destination)
                        command.ExecuteNonQuery()
                    End Using
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class
End Namespace
