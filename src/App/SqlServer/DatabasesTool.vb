' Two classes, one for SQL Server and one for MySQL, each manage a single database connection with
' the same calls. Configure (or ApplyInfo on the MySQL class) builds a connection string from five
' settings. TryOpen makes a new connection from that string and reports success as a Boolean
' instead of throwing. IsConnected and TryClose then act on that same Connection field, so they
' return False until TryOpen has run.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Namespace App.SqlServer
    Class SqlConnectionManager

        ''' <summary>
        ''' This field is replaced on every TryOpen, so a reference a caller kept from an earlier
        ''' call may point to a disposed object.
        ''' </summary>
        Public Connection As SqlConnection
        Dim ServerName As String = ""
        Dim Databases As String = ""
        Dim UID As String = ""
        Dim Password As String = ""
        Dim Timeout As String = ""
        Dim ConnectionString As String = ""


        ''' <summary>
        ''' The settings come in the order the INI file and DatabaseConnector keep them: server,
        ''' timeout, user, password, database.
        ''' </summary>
        Public Sub Configure(ByVal host As String, ByVal connectTimeout As String, ByVal userId As String, ByVal pwd As String, ByVal db As String)
            Me.ServerName = host
            Me.Databases = db
            Me.UID = userId
            Me.Password = pwd
            Me.Timeout = connectTimeout
            ' Each value is put in single quotes with inner quotes doubled. For example, a
            ' password of a'b becomes pwd='a''b', so a quote or semicolon stays inside its value
            ' and does not end the key.
            Me.ConnectionString = "Server= '" & Me.ServerName.Replace("'", "''") & "'; Database='" & Me.Databases.Replace("'", "''") & "'; Connect Timeout='" & Me.Timeout.Replace("'", "''") & "'; uid='" & Me.UID.Replace("'", "''") & "'; pwd='" & Me.Password.Replace("'", "''") & "';"
        End Sub

        ''' <summary>
        ''' Any earlier connection is disposed before a new one is built from the current string, so
        ''' calling Configure and then TryOpen switches servers. Any exception from Open, such as a
        ''' login failure or timeout, gives False and leaves the new, unopened connection in the
        ''' field.
        ''' </summary>
        Public Function TryOpen() As Boolean
            '创建一个连接对象
            If Connection IsNot Nothing Then Connection.Dispose()
            Connection = New SqlConnection(ConnectionString)
            Dim result As Boolean = False
            Try
                OpenConnection(Connection)
                result = True
            Catch ex As Exception
                result = False
            End Try
            Return result
        End Function
        ''' <summary>
        ''' Returns True only when this call closed an open connection. It returns False when there
        ''' is no connection or its State is anything but Open. The object is closed, not disposed,
        ''' so the next TryOpen can replace it.
        ''' </summary>
        Public Function TryClose() As Boolean
            Dim result As Boolean = False
            If Me.Connection IsNot Nothing Then
                Dim isopenv As Boolean = Me.Connection.State = ConnectionState.Open
                If isopenv Then
                    CloseConnection(Me.Connection)
                    result = True
                Else
                    result = False
                End If
            Else
                result = False
            End If

            Return result
        End Function
        ''' <summary>
        ''' Reads the State last recorded by the connection object. No round trip is made to the
        ''' server.
        ''' </summary>
        Public Function IsConnected() As Boolean
            Dim result As Boolean = False
            If Me.Connection IsNot Nothing Then
                Dim isopenv As Boolean = Me.Connection.State = ConnectionState.Open
                If isopenv Then
                    result = True
                Else
                    result = False
                End If
            Else
                result = False
            End If
            Return result
        End Function

        ''' <summary>
        ''' These helpers take the connection as a parameter and hold no state of their own.
        ''' </summary>
        Private Shared Sub OpenConnection(ByVal conn As SqlConnection)
            conn.Open()
        End Sub
        Private Shared Sub CloseConnection(ByVal conn As SqlConnection)
            conn.Close()
        End Sub
    End Class
End Namespace

Namespace App.MySql
    ''' <summary>
    ''' Same contract as the SQL Server class, but the second setting is the port instead of a
    ''' timeout.
    ''' </summary>
    Class MySqlConnectionManager
        ''' <summary>
        ''' Shared by TryOpen, TryClose and IsConnected, like the field in the SQL Server class.
        ''' </summary>
        Public Connection As MySqlConnection
        Dim ServerName As String = ""
        Dim Databases As String = ""
        Dim UID As String = ""
        Dim Password As String = ""
        Dim Port As String = ""
        Dim ConnectionString As String = ""

        Public Sub Configure(ByVal host As String, ByVal portNumber As String, ByVal userId As String, ByVal pwd As String, ByVal db As String)
            Me.ServerName = host
            Me.Databases = db
            Me.UID = userId
            Me.Password = pwd
            Me.Port = portNumber
            ' Values are joined without quoting. For example, host db1, port 3306, user app,
            ' password x and database shop give server=db1;port=3306;database=shop;user
            ' id=app;password=x.
            Me.ConnectionString = String.Format("server=" & Me.ServerName & ";port=" & Me.Port & ";database=" & Me.Databases & ";user id=" & Me.UID & ";" & "password=" + Me.Password)
        End Sub

        ''' <summary>
        ''' Settings map as host to server, title to port, path to user, prefix to password and
        ''' suffix to database (SettingsLoader.BuildPath makes the suffix per user).
        ''' </summary>
        Public Sub ApplyInfo(ByVal info As Global.Configuration.SettingsLoader)
            Me.ServerName = info._host
            Me.Databases = info._suffix
            Me.UID = info._path
            Me.Password = info._prefix
            Me.Port = info._title
            ' Builds the same string as Configure, so either route can set up the manager, and
            ' whichever ran last decides the next TryOpen.
            Me.ConnectionString = String.Format("server=" & Me.ServerName & ";port=" & Me.Port & ";database=" & Me.Databases & ";user id=" & Me.UID & ";" & "password=" + Me.Password)
        End Sub

        ''' <summary>
        ''' Each call puts a new connection built from the current string in the field. A failed
        ''' Open returns False and leaves that unopened object there.
        ''' </summary>
        Public Function TryOpen() As Boolean
            '创建一个连接对象
            Connection = New MySqlConnection(ConnectionString)
            Dim result As Boolean = False
            Try

                OpenConnection(Connection)
                result = True

            Catch ex As Exception
                result = False
            End Try
            Return result
        End Function
        ''' <summary>
        ''' Same rule as the SQL Server version: True only when an open connection was closed by
        ''' this call.
        ''' </summary>
        Public Function TryClose() As Boolean
            Dim result As Boolean = False
            If Me.Connection IsNot Nothing Then
                Dim isopenv As Boolean = Me.Connection.State = ConnectionState.Open
                If isopenv Then
                    CloseConnection(Me.Connection)
                    result = True
                Else
                    result = False
                End If
            Else
                result = False
            End If

            Return result
        End Function
        Public Function IsConnected() As Boolean
            Dim result As Boolean = False
            If Me.Connection IsNot Nothing Then
                Dim isopenv As Boolean = Me.Connection.State = ConnectionState.Open
                If isopenv Then
                    result = True
                Else
                    result = False
                End If
            Else
                result = False
            End If
            Return result
        End Function

        Private Shared Sub OpenConnection(ByVal conn As MySqlConnection)
            conn.Open()
        End Sub
        Private Shared Sub CloseConnection(ByVal conn As MySqlConnection)
            conn.Close()
        End Sub
    End Class
End Namespace
