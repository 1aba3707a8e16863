Imports System.Data.SqlClient

Namespace DataAccess8
Partial Friend Class DatabaseHelper

    ''' <summary>
    ''' The instance does nothing beyond starting the runtime and registering itself. All database
    ''' work goes through the Shared functions.
    ''' </summary>
    Public Sub New()
        InitializeRuntime()
        RegisterInstance(Me)
    End Sub

    ''' <summary>
    ''' Runs three commands in order on one connection. First it runs a stored procedure with the
    ''' database name, ignoring any error. Next it runs a second procedure with a fixed value, the
    ''' name and filePath, recording a failure without stopping. Last it runs a text command built
    ''' around the name. The result is False if the third command fails, otherwise it is whether the
    ''' second one succeeded.
    ''' </summary>
    Public Shared Function ExecuteProcedure(ByVal filePath As Object) As Boolean
        ' The database name comes from ReplaceValue: a file under the application's startup path
        ' is read with a section and key from resources, and the default is "". The same
        ' expression appears again in ExecuteQuery and BuildConnectionString.
        Dim dbName As String = DirectCast(ReplaceValue(ConcatText(GetStartupPath(), Localization.ResourceStrings.agff(61376)), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(61402), ""), String)
        Dim stamp As String = DirectCast(ConcatText(dbName, GetCurrentTime().ToString(Localization.ResourceStrings.agff(41012))), String)
        ' The connection string is rebuilt on every call, so changes to the file take effect
        ' without a restart.
        Dim connection As New SqlConnection(DirectCast(GetConnectionString(), String))
        ' Opening sits outside any Try, so a connection failure throws to the caller instead of
        ' returning False.
        OpenConnection(connection)
        Dim procName As String = Localization.ResourceStrings.agff(61422)
        Dim command1 As New SqlCommand(procName, connection)
        SetCommandType(command1, CommandType.StoredProcedure)
        Dim parameter As New SqlParameter()
        parameter = DirectCast(AddParameter(GetParameters(command1), Localization.ResourceStrings.agff(61452), SqlDbType.VarChar, 20), SqlParameter)
        SetDirection(parameter, ParameterDirection.Input)
        SetParameterValue(parameter, dbName)
        ' Swallowing this error means the second procedure runs whether or not the first one
        ' succeeded.
        Try
            RunNonQuery(command1)
        Catch ex As Exception
        End Try
        procName = Localization.ResourceStrings.agff(61480)
        Dim command2 As New SqlCommand(procName, connection)
        SetCommandType(command2, CommandType.StoredProcedure)
        parameter = DirectCast(AddParameter(GetParameters(command2), Localization.ResourceStrings.agff(61514), SqlDbType.VarChar, 20), SqlParameter)
        SetDirection(parameter, ParameterDirection.Input)
        SetParameterValue(parameter, Localization.ResourceStrings.agff(61534))
        parameter = DirectCast(AddParameter(GetParameters(command2), Localization.ResourceStrings.agff(61452), SqlDbType.VarChar, 20), SqlParameter)
        SetDirection(parameter, ParameterDirection.Input)
        SetParameterValue(parameter, dbName)
        ' filePath is bound as NVarChar with size 260, unlike the VarChar(20) name parameters.
        parameter = DirectCast(AddParameter(GetParameters(command2), Localization.ResourceStrings.agff(61546), SqlDbType.NVarChar, 260), SqlParameter)
        SetDirection(parameter, ParameterDirection.Input)
        SetParameterValue(parameter, filePath)
        ' Starts True and becomes False only if command2 throws. The affected-row count is never
        ' read.
        Dim restored As Boolean = True
        Try
            Dim affected As Integer = RunNonQuery(command2)
        Catch ex As Exception
            Dim message As String = DirectCast(GetErrorMessage(ex), String)
            restored = False
        End Try
        ' The name is spliced into the text twice between three resource strings. Converting the
        ' first piece with ToText leaves a String unchanged.
        Dim sql As String = DirectCast(ConcatThree(ToText(ConcatThree(ToText(Localization.ResourceStrings.agff(61576)), dbName, Localization.ResourceStrings.agff(61612))), dbName, Localization.ResourceStrings.agff(61624)), String)
        Dim command3 As New SqlCommand(sql, connection)
        SetCommandType(command3, CommandType.Text)
        Try
            RunNonQuery(command3)
        Catch ex As Exception
            Dim message As String = DirectCast(GetErrorMessage(ex), String)
            CloseConnection(connection)
            Return False
        End Try
        CloseConnection(connection)
        ' Reached only when the third command succeeded, so the result reflects the second step
        ' alone.
        Return restored
    End Function

    ''' <summary>
    ''' Fills a resource template with the database name in slots {0} and {1} and value in {2}, runs
    ''' it once, and returns True on success or False on any execution error.
    ''' </summary>
    Public Shared Function ExecuteQuery(ByVal value As Object) As Boolean
        Dim dbName As String = DirectCast(ReplaceValue(ConcatText(GetStartupPath(), Localization.ResourceStrings.agff(61376)), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(61402), ""), String)
        Dim connection As New SqlConnection(DirectCast(GetConnectionString(), String))
        ' Single quotes in value are doubled before formatting, so O'Neil is inserted as O''Neil.
        Dim sql As String = DirectCast(FormatText(Localization.ResourceStrings.agff(61648), dbName, dbName, Replace(CStr(value), "'", "''")), String)
        Dim command As New SqlCommand(sql, connection)
        SetCommandType(command, CommandType.Text)
        ' The connection opens after the command is built, and outside the Try, so an open failure
        ' throws instead of returning False.
        OpenConnection(connection)
        Try
            RunNonQuery(command)
        Catch ex As Exception
            Dim message As String = DirectCast(GetErrorMessage(ex), String)
            CloseConnection(connection)
            Return False
        End Try
        CloseConnection(connection)
        Return True
    End Function

    ''' <summary>
    ''' Concatenates eight pieces, alternating four resource strings with four values read from the
    ''' file under the startup path. Three are read directly with different keys. The fourth is read
    ''' and then passed through LookupValue. The last uses the same key as the database name in
    ''' ExecuteProcedure.
    ''' </summary>
    Private Shared Function BuildConnectionString() As String
        Return DirectCast(JoinArray(New String() {
            Localization.ResourceStrings.agff(62204),
            DirectCast(ReplaceValue(ConcatText(GetStartupPath(), Localization.ResourceStrings.agff(61376)), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(62222), ""), String),
            Localization.ResourceStrings.agff(62230),
            DirectCast(ReplaceValue(ConcatText(GetStartupPath(), Localization.ResourceStrings.agff(61376)), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(62244), ""), String),
            Localization.ResourceStrings.agff(62264),
            DirectCast(LookupValue(ReplaceValue(ConcatText(GetStartupPath(), Localization.ResourceStrings.agff(61376)), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(62278), ""), Localization.ResourceStrings.agff(62290)), String),
            Localization.ResourceStrings.agff(62302),
            DirectCast(ReplaceValue(ConcatText(GetStartupPath(), Localization.ResourceStrings.agff(61376)), Localization.ResourceStrings.agff(51726), Localization.ResourceStrings.agff(61402), ""), String)
        }), String)
    End Function

    Friend Shared Sub InitializeRuntime()
        AppHost2.StartupHelper.aghp()
    End Sub

    Friend Shared Function GetStartupPath() As Object
        ' The directory holding the executable. ConcatText adds a resource string to it to form
        ' the file path passed to ReplaceValue.
        Return Application.StartupPath
    End Function

    Friend Shared Function ConcatText(ByVal expression1 As Object, ByVal expression2 As Object) As Object
        Return String.Concat(DirectCast(expression1, String), DirectCast(expression2, String))
    End Function

    Friend Shared Function ReplaceValue(ByVal path As Object, ByVal section As Object, ByVal key As Object, ByVal defaultValue As Object) As Object
        ' Arguments are forwarded in order as path, section, key and default. Every caller here
        ' passes "" as the default.
        Return Interop.IniFileApi.dpy(path, section, key, defaultValue)
    End Function

    Friend Shared Function GetCurrentTime() As DateTime
        Return DateTime.Now
    End Function

    Friend Shared Function GetConnectionString() As Object
        Return BuildConnectionString()
    End Function

    Friend Shared Sub OpenConnection(ByVal connection As Object)
        DirectCast(connection, SqlConnection).Open()
    End Sub

    Friend Shared Sub SetCommandType(ByVal command As Object, ByVal commandType As CommandType)
        DirectCast(command, SqlCommand).CommandType = commandType
    End Sub

    Friend Shared Function GetParameters(ByVal command As Object) As Object
        Return DirectCast(command, SqlCommand).Parameters
    End Function

    Friend Shared Function AddParameter(ByVal parameters As Object, ByVal name As Object, ByVal dbType As SqlDbType, ByVal size As Integer) As Object
        Return DirectCast(parameters, SqlParameterCollection).Add(DirectCast(name, String), dbType, size)
    End Function

    Friend Shared Sub SetDirection(ByVal parameter As Object, ByVal direction As ParameterDirection)
        DirectCast(parameter, SqlParameter).Direction = direction
    End Sub

    Friend Shared Sub SetParameterValue(ByVal parameter As Object, ByVal value As Object)
        DirectCast(parameter, SqlParameter).Value = value
    End Sub

    Friend Shared Function RunNonQuery(ByVal command As Object) As Integer
        ' Returns the affected-row count. ExecuteProcedure stores it once but never uses it, and
        ' the other callers discard it.
        Return DirectCast(command, SqlCommand).ExecuteNonQuery()
    End Function

    Friend Shared Function GetErrorMessage(ByVal ex As Object) As Object
        Return DirectCast(ex, Exception).Message
    End Function

    Friend Shared Function ToText(ByVal value As Object) As Object
        Return Convert.ToString(DirectCast(value, String))
    End Function

    Friend Shared Function ConcatThree(ByVal expression1 As Object, ByVal expression2 As Object, ByVal expression3 As Object) As Object
        Return String.Concat(DirectCast(expression1, String), DirectCast(expression2, String), DirectCast(expression3, String))
    End Function

    Friend Shared Sub CloseConnection(ByVal connection As Object)
        ' Called on every exit path after a successful open, except for exceptions thrown before a
        ' Try is reached.
        DirectCast(connection, SqlConnection).Close()
    End Sub

    Friend Shared Function FormatText(ByVal format As Object, ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) As Object
        ' The format string must use only placeholders {0} to {2}, or String.Format throws
        ' FormatException.
        Return String.Format(DirectCast(format, String), arg0, arg1, arg2)
    End Function

    Friend Shared Function LookupValue(ByVal key As Object, ByVal section As Object) As Object
        Return AppCore.Settings2.dto(key, section)
    End Function

    Friend Shared Function JoinArray(ByVal values As Object) As Object
        ' Joins the pieces with no separator, so each resource string has to carry its own
        ' delimiters.
        Return String.Concat(DirectCast(values, String()))
    End Function
End Class
End Namespace
