' Picks one of three connection managers (SQL Server, MySQL or OLE DB) by a mode fixed in the
' constructor and forwards each open, state and connection request to it. All three managers are
' created up front, but TryReadSettings configures only the one matching _mode. It fills five
' shared setting fields and passes them in one Configure call, or builds the OLE DB connection
' string for Access. Configure instead fills the same fields from fixed resource values and always
' sends them to the MySQL manager. Mode values outside 1 to 3 make every dispatching method return
' False or Nothing.
Namespace DataAccess9
    Partial Friend Class DatabaseConnector
        ''' <summary>
        ''' The five settings are handed, in order 1 to 5, to a manager's Configure. The constructor
        ''' sets them to empty strings, and TryReadSettings or Configure overwrites them.
        ''' </summary>
        Private _setting1 As Object
        Private _setting2 As Object
        Private _setting3 As Object
        Private _setting4 As Object
        Private _setting5 As Object
        Private _reserved As Object
        '用户数据库选项
        Private _mode As Long

        'ms数据库连接
        Public _sqlSession As Object
        'my数据库连接
        Public _mySqlSession As Object
        'acc数据库连接
        Public _oleDbSession As Object

        ''' <summary>
        ''' Which of the three managers a connector uses.
        ''' </summary>
        Public Enum ConnectionMode
            Sqlserver = 1
            Mysql = 2
            Access = 3
        End Enum

        ''' <summary>
        ''' Initialize runs before PrepareInstance, as in OleDbSession. Omitting the argument
        ''' selects SQL Server.
        ''' </summary>
        Public Sub New(Optional ByVal mode As ConnectionMode = ConnectionMode.Sqlserver)
            Initialize()
            PrepareInstance(Me)

            _setting1 = ""
            _setting2 = ""
            _setting3 = ""
            _setting4 = ""
            _setting5 = ""

            ' All three managers exist whatever the mode, so the Get...Connection casts never
            ' unwrap a Nothing field. Only the manager matching _mode receives settings or open
            ' calls.
            _sqlSession = New App.SqlServer.SqlConnectionManager
            _mySqlSession = New App.MySql.MySqlConnectionManager
            _oleDbSession = New DataAccess.OleDb.OleDbSession

            ' The mode is stored as a Long and is assigned nowhere else in this class, so one
            ' connector serves one database kind for its lifetime.
            _mode = mode
        End Sub

        ''' <summary>
        ''' Replaces all five settings with fixed resource values, reading no ini file. It
        ''' configures the MySQL manager even when _mode selects SQL Server or Access.
        ''' </summary>
        Public Sub Configure()
            _setting1 = Localization.ResourceStrings.agff(62326)
            _setting2 = Localization.ResourceStrings.agff(62746)
            _setting3 = Localization.ResourceStrings.agff(62878)
            _setting4 = Localization.ResourceStrings.agff(63042)
            _setting5 = Localization.ResourceStrings.agff(63238)

            ' Every field goes through Append with agff(13504). The order of these five calls does
            ' not matter, since each reads and writes only its own field.
            _setting1 = Append(_setting1, Localization.ResourceStrings.agff(13504))
            _setting2 = Append(_setting2, Localization.ResourceStrings.agff(13504))
            _setting3 = Append(_setting3, Localization.ResourceStrings.agff(13504))
            _setting5 = Append(_setting5, Localization.ResourceStrings.agff(13504))
            _setting4 = Append(_setting4, Localization.ResourceStrings.agff(13504))

            SaveMySqlSettings(_mySqlSession, _setting1, _setting2, _setting3, _setting4, _setting5)
        End Sub

        Public Function TryReadSettings(ByVal iniPath As Object) As Boolean
            Dim result As Boolean
            ' When IsMissing, which forwards to AppCore.Settings2.IsFileNonEmpty, returns False
            ' for the path, nothing is read and False is returned.
            Dim unavailable As Boolean = Not IsMissing(ToText(iniPath))

            If unavailable Then
                result = False
            Else
                Select Case _mode
                    ' The SQL Server and MySQL branches read the same section agff(51726) and the
                    ' same five keys; only the receiving manager differs.
                    Case ConnectionMode.Sqlserver
                        _setting1 = ReadValue(ToText(iniPath), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(62222), "")
                        _setting2 = ReadValue(ToText(iniPath), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(63434), "")
                        _setting3 = ReadValue(ToText(iniPath), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(62244), "")
                        _setting5 = ReadValue(ToText(iniPath), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(61402), "")
                        ' Only the fourth value passes through Append with agff(13504), which
                        ' Configure applies to all five fields.
                        _setting4 = Append(ReadValue(ToText(iniPath), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(62278), ""), Localization.ResourceStrings.agff(13504))
                        SaveSqlSettings(_sqlSession, _setting1, _setting2, _setting3, _setting4, _setting5)
                        result = True
                    Case ConnectionMode.Mysql
                        _setting1 = ReadValue(ToText(iniPath), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(62222), "")
                        _setting2 = ReadValue(ToText(iniPath), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(63434), "")
                        _setting3 = ReadValue(ToText(iniPath), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(62244), "")
                        _setting5 = ReadValue(ToText(iniPath), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(61402), "")
                        _setting4 = Append(ReadValue(ToText(iniPath), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(62278), ""), Localization.ResourceStrings.agff(13504))
                        SaveMySqlSettings(_mySqlSession, _setting1, _setting2, _setting3, _setting4, _setting5)
                        result = True
                    ' This branch ignores iniPath. The path is the startup folder concatenated
                    ' with agff(7618), the password is agff(51710), and both are stored in the
                    ' OleDbSession for a later TryOpen.
                    Case ConnectionMode.Access
                        SetOleDbSettings(_oleDbSession, Combine(GetStartupPath(), Localization.ResourceStrings.agff(7618)), Localization.ResourceStrings.agff(51710))
                        result = True
                    ' An unknown mode passes the file check but leaves the settings untouched and
                    ' returns False.
                    Case Else
                        result = False
                End Select
            End If

            Return result
        End Function

        ''' <summary>
        ''' url and pass matter only in Access mode, where TryOpenWith opens from them without
        ''' replacing the stored connection string. The SQL Server and MySQL branches ignore them
        ''' and behave like TryOpen.
        ''' </summary>
        Public Function TryConnect(ByVal url As String, ByVal pass As String) As Boolean
            Dim result As Boolean
            Select Case _mode
                Case ConnectionMode.Sqlserver
                    result = OpenSqlSession(_sqlSession)
                Case ConnectionMode.Mysql
                    result = OpenMySqlSession(_mySqlSession)
                Case ConnectionMode.Access
                    result = OpenOleDbWithParts(_oleDbSession, url, pass)
                Case Else
                    result = False
            End Select
            Return result
        End Function

        ''' <summary>
        ''' Opens from whatever the chosen manager stored. In Access mode that is the string
        ''' BuildConnectionString saved, so TryReadSettings must run first for one to exist.
        ''' </summary>
        Public Function TryOpen() As Boolean
            Select Case _mode
                Case ConnectionMode.Sqlserver
                    Return OpenSqlSession(_sqlSession)
                Case ConnectionMode.Mysql
                    Return OpenMySqlSession(_mySqlSession)
                Case ConnectionMode.Access
                    Return OpenOleDb(_oleDbSession)
                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' The SQL Server and MySQL branches end in the managers' TryClose. The Access branch ends
        ''' in OleDbSession.IsConnected, so there a True result means the connection was open and
        ''' has just been closed.
        ''' </summary>
        Public Function IsConnected() As Boolean
            Select Case _mode
                Case ConnectionMode.Sqlserver
                    Return IsSqlConnected(_sqlSession)
                Case ConnectionMode.Mysql
                    Return IsMySqlConnected(_mySqlSession)
                Case ConnectionMode.Access
                    Return IsOleDbConnected(_oleDbSession)
                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' The SQL Server and MySQL branches use the managers' IsConnected. The Access branch uses
        ''' OleDbSession.IsOpen, which reads the state without closing anything.
        ''' </summary>
        Public Function IsOpen() As Boolean
            Select Case _mode
                Case ConnectionMode.Sqlserver
                    Return IsSqlOpen(_sqlSession)
                Case ConnectionMode.Mysql
                    Return IsMySqlOpen(_mySqlSession)
                Case ConnectionMode.Access
                    Return IsOleDbOpen(_oleDbSession)
                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' Returns Nothing in any other mode, so callers must check the result. The manager's
        ''' Connection is cast with CType, unchecked.
        ''' </summary>
        Public Function GetSqlConnection() As SqlClient.SqlConnection
            If _mode = ConnectionMode.Sqlserver Then
                Return CType(CType(_sqlSession, App.SqlServer.SqlConnectionManager).Connection, SqlClient.SqlConnection)
            Else
                Return Nothing
            End If
        End Function

        Public Function GetMySqlConnection() As MySql.Data.MySqlClient.MySqlConnection
            If _mode = ConnectionMode.Mysql Then
                Return CType(CType(_mySqlSession, App.MySql.MySqlConnectionManager).Connection, MySql.Data.MySqlClient.MySqlConnection)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' In Access mode this is still Nothing until TryOpen or TryConnect has run, because
        ''' OleDbSession creates its Connection only there.
        ''' </summary>
        Public Function GetOleDbConnection() As OleDb.OleDbConnection
            If _mode = ConnectionMode.Access Then
                Return CType(CType(_oleDbSession, DataAccess.OleDb.OleDbSession).Connection, OleDb.OleDbConnection)
            Else
                Return Nothing
            End If
        End Function

        Friend Shared Sub Initialize()
            AppHost2.StartupHelper.aghp()
        End Sub

        Friend Shared Function Append(ByVal e As Object, ByVal n As Object) As Object
            Return AppCore.Settings2.dto(e, n)
        End Function

        Friend Shared Sub SaveMySqlSettings(ByVal e As Object, ByVal n As Object, ByVal o As Object, ByVal s As Object, ByVal a As Object, ByVal b As Object)
            CType(e, App.MySql.MySqlConnectionManager).Configure(DirectCast(n, String), DirectCast(o, String), DirectCast(s, String), DirectCast(a, String), DirectCast(b, String))
        End Sub

        Friend Shared Function ToText(ByVal e As Object) As Object
            Return CStr(e)
        End Function

        Friend Shared Function IsMissing(ByVal e As Object) As Boolean
            Return AppCore.Settings2.IsFileNonEmpty(e)
        End Function

        Friend Shared Function ReadValue(ByVal e As Object, ByVal n As Object, ByVal o As Object, ByVal s As Object) As Object
            Return Interop.IniFileApi.dpy(e, n, o, s)
        End Function

        Friend Shared Sub SaveSqlSettings(ByVal e As Object, ByVal n As Object, ByVal o As Object, ByVal s As Object, ByVal a As Object, ByVal b As Object)
            CType(e, App.SqlServer.SqlConnectionManager).Configure(DirectCast(n, String), DirectCast(o, String), DirectCast(s, String), DirectCast(a, String), DirectCast(b, String))
        End Sub

        Friend Shared Function GetStartupPath() As Object
            Return System.Windows.Forms.Application.StartupPath
        End Function

        ''' <summary>
        ''' No separator is inserted. The startup path and agff(7618) are joined exactly as given,
        ''' so any path separator has to come from the second part.
        ''' </summary>
        Friend Shared Function Combine(ByVal e As Object, ByVal n As Object) As Object
            Return String.Concat(DirectCast(e, String), DirectCast(n, String))
        End Function

        Friend Shared Sub SetOleDbSettings(ByVal e As Object, ByVal n As Object, ByVal o As Object)
            CType(e, DataAccess.OleDb.OleDbSession).BuildConnectionString(DirectCast(n, String), DirectCast(o, String))
        End Sub

        Friend Shared Function OpenSqlSession(ByVal e As Object) As Boolean
            Return CType(e, App.SqlServer.SqlConnectionManager).TryOpen()
        End Function

        Friend Shared Function OpenMySqlSession(ByVal e As Object) As Boolean
            Return CType(e, App.MySql.MySqlConnectionManager).TryOpen()
        End Function

        Friend Shared Function OpenOleDbWithParts(ByVal e As Object, ByVal n As Object, ByVal o As Object) As Boolean
            Return CType(e, DataAccess.OleDb.OleDbSession).TryOpenWith(DirectCast(n, String), DirectCast(o, String))
        End Function

        Friend Shared Function OpenOleDb(ByVal e As Object) As Boolean
            Return CType(e, DataAccess.OleDb.OleDbSession).TryOpen()
        End Function

        ''' <summary>
        ''' Despite the name, this forwards to the manager's TryClose, and
        ''' DatabaseConnector.IsConnected relies on it in SQL Server mode.
        ''' </summary>
        Friend Shared Function IsSqlConnected(ByVal e As Object) As Boolean
            Return CType(e, App.SqlServer.SqlConnectionManager).TryClose()
        End Function

        Friend Shared Function IsMySqlConnected(ByVal e As Object) As Boolean
            Return CType(e, App.MySql.MySqlConnectionManager).TryClose()
        End Function

        Friend Shared Function IsOleDbConnected(ByVal e As Object) As Boolean
            Return CType(e, DataAccess.OleDb.OleDbSession).IsConnected()
        End Function

        ''' <summary>
        ''' Forwards to the manager's IsConnected; DatabaseConnector.IsOpen, not IsConnected,
        ''' reaches this in SQL Server mode.
        ''' </summary>
        Friend Shared Function IsSqlOpen(ByVal e As Object) As Boolean
            Return CType(e, App.SqlServer.SqlConnectionManager).IsConnected()
        End Function

        Friend Shared Function IsMySqlOpen(ByVal e As Object) As Boolean
            Return CType(e, App.MySql.MySqlConnectionManager).IsConnected()
        End Function

        Friend Shared Function IsOleDbOpen(ByVal e As Object) As Boolean
            Return CType(e, DataAccess.OleDb.OleDbSession).IsOpen()
        End Function
    End Class
End Namespace
