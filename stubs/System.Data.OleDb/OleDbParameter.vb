' Stand-in for System.Data.OleDb (see OleDbConnection.vb): a parameter binds by its position, as
' OleDb's "?" placeholders do; its name is not sent on.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb
    Public Class OleDbParameter
        Private ReadOnly _type As OleDbType
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal type As OleDbType)
            _type = type
        End Sub

        Friend Function ToSqlite() As SqliteParameter
            Dim result As New SqliteParameter()
            Select Case _type
                Case OleDbType.VarChar
                    result.DbType = DbType.String
                Case OleDbType.Decimal
                    result.DbType = DbType.Decimal
                Case OleDbType.DBTimeStamp
                    result.DbType = DbType.DateTime
            End Select
            result.Value = If(Value, DBNull.Value)
            Return result
        End Function
    End Class
End Namespace
