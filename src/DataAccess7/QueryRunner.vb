Imports MySql.Data.MySqlClient
Namespace DataAccess7
Partial Friend Class QueryRunner
    Public Sub New()
        WarmUp()
        Register(Me)
    End Sub

    ''' <summary>
    ''' Returns True when the query returns at least one row; key must be a String or Nothing, and
    ''' connection must be a MySqlConnection, or the casts throw InvalidCastException.
    ''' </summary>
    Public Shared Function RecordExists(key As Object, connection As Object) As Boolean
        Dim sql As String, command As MySqlCommand
        Dim reader As MySqlDataReader, found As Boolean
        ' The key text is placed verbatim between two resource strings to form the SQL.
        sql = DirectCast(BuildQuery(Localization.ResourceStrings.agff(52640), key, Localization.ResourceStrings.agff(7972)), String)
        command = New MySqlCommand(sql, DirectCast(connection, MySqlConnection))
        reader = DirectCast(ExecuteReader13(command), MySqlDataReader)
        ' One Read is enough, because only whether a first row exists matters.
        found = ReadRow(reader)
        If Not found Then
            CloseReader(reader)
            Return False
        End If
        ' Each branch closes the reader before returning, which frees the connection for its next
        ' command.
        CloseReader(reader)
        Return True
    End Function

    Friend Shared Sub WarmUp()
        AppHost2.StartupHelper.aghp()
    End Sub

    Friend Shared Function IsReady() As Boolean
        Return True
    End Function

    Friend Shared Function HasPending() As Boolean
        Return False
    End Function

    Friend Shared Function BuildQuery(first As Object, middle As Object, last As Object) As Object
        ' String.Concat treats Nothing as empty, so a Nothing key joins the two resource strings
        ' directly.
        Return String.Concat(DirectCast(first, String), DirectCast(middle, String), DirectCast(last, String))
    End Function

    Friend Shared Function ExecuteReader13(command As Object) As Object
        ' ExecuteReader needs an already open connection, and this method does not open one.
        Return DirectCast(command, MySqlCommand).ExecuteReader()
    End Function

    Friend Shared Function ReadRow(reader As Object) As Boolean
        Return DirectCast(reader, MySqlDataReader).Read()
    End Function

    Friend Shared Sub CloseReader(reader As Object)
        DirectCast(reader, MySqlDataReader).Close()
    End Sub
End Class
End Namespace
