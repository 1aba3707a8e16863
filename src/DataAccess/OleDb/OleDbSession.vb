' Holds one OLE DB connection to a file database whose connection string is five resource pieces
' concatenated around a path and a password. BuildConnectionString stores the path, password and
' string, and TryOpen opens from that stored string, so it must run first. TryOpenWith opens from
' its own arguments without storing them. Both open methods dispose the old Connection before
' creating a new one, and IsOpen and IsConnected read its state.
Namespace DataAccess.OleDb
    Partial Friend Class OleDbSession
        'acc数据库连接
        Public Connection As Object
        'acce数据库路径
        Private _path As Object
        Private _password As Object
        'acc连接串
        Private _connectionString As Object

        ''' <summary>
        ''' Initialize runs before PrepareInstance. Connection stays Nothing until TryOpen or
        ''' TryOpenWith runs.
        ''' </summary>
        Public Sub New()
            Initialize()
            PrepareInstance(Me)
        End Sub

        Public Sub BuildConnectionString(ByVal url As String, ByVal pass As String)
            _path = url
            _password = pass
            ' Parts are joined with no separator. Path C:\a.mdb and password x give agff(63446) &
            ' "C:\a.mdb" & agff(63540) & "x" & agff(7972), and a Nothing password adds nothing,
            ' because String.Concat treats null elements as empty.
            _connectionString = JoinParts(New String() {Localization.ResourceStrings.agff(63446), DirectCast(_path, String), _
                Localization.ResourceStrings.agff(63540), DirectCast(_password, String), Localization.ResourceStrings.agff(7972)})
        End Sub

        Public Function TryOpen() As Boolean
            ' Only Open is inside the Try. A malformed connection string makes the OleDbConnection
            ' constructor throw, and that exception reaches the caller. Each call disposes
            ' the previous Connection before replacing it.
            If TypeOf Connection Is System.IDisposable Then DirectCast(Connection, System.IDisposable).Dispose()
            Connection = New System.Data.OleDb.OleDbConnection(DirectCast(_connectionString, String))
            Try
                OpenConnection(Connection)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Builds the same string as BuildConnectionString but keeps it local, so a later TryOpen
        ''' still uses the stored one. Exceptions from the OleDbConnection constructor escape here
        ''' just as in TryOpen.
        ''' </summary>
        Public Function TryOpenWith(ByVal url As String, ByVal pass As String) As Boolean
            Dim connstring As System.String = ""
            connstring = DirectCast(JoinParts(New String() {Localization.ResourceStrings.agff(63446), url, _
                Localization.ResourceStrings.agff(63540), pass, Localization.ResourceStrings.agff(7972)}), String)

            If TypeOf Connection Is System.IDisposable Then DirectCast(Connection, System.IDisposable).Dispose()
            Connection = New System.Data.OleDb.OleDbConnection(connstring)

            Try
                OpenConnection(Connection)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function IsConnected() As Boolean
            Dim bools As Boolean

            ' An open connection is closed here and True is returned, so after a True result the
            ' connection is no longer open. A Nothing connection or any other state gives False.
            If Connection IsNot Nothing Then
                If GetState(Connection) = ConnectionState.Open Then
                    CloseConnection(Connection)
                    bools = True
                Else
                    bools = False
                End If
            Else
                bools = False
            End If
            Return bools
        End Function

        Public Function IsOpen() As Boolean
            ' If evaluates only the chosen branch, so GetState never receives Nothing.
            Return If(Connection Is Nothing, False, GetState(Connection) = ConnectionState.Open)
        End Function

        Friend Shared Sub Initialize()
            AppHost2.StartupHelper.aghp()
        End Sub

        Friend Shared Function JoinParts(ByVal e As Object) As Object
            Return String.Concat(DirectCast(e, String()))
        End Function

        Friend Shared Sub OpenConnection(ByVal e As Object)
            CType(e, System.Data.OleDb.OleDbConnection).Open()
        End Sub

        Friend Shared Function GetState(ByVal e As Object) As System.Data.ConnectionState
            Return CType(e, System.Data.OleDb.OleDbConnection).State
        End Function

        Friend Shared Sub CloseConnection(ByVal e As Object)
            CType(e, System.Data.OleDb.OleDbConnection).Close()
        End Sub
    End Class
End Namespace
