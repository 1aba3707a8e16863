Imports System.Data.OleDb

Namespace App.Data5
Partial Friend Class DatabaseHelper

    ''' <summary>
    ''' Runs the shared dependency setup first, and only then passes the new instance to icn.
    ''' </summary>
    Public Sub New()
        InitializeDependencies()
        icn(Me)
    End Sub


    ''' <summary>
    ''' Each row adds one slot to values and stores the first column in it, so three rows fill
    ''' values(0) to values(2). Returns True only when at least one row was read; with no rows,
    ''' values is left as passed in.
    ''' </summary>
    Public Shared Function ReadRecords(ByRef values() As String) As Boolean

        ReadRecords = False


        ' None of these methods opens or closes the connection, so ExecuteReader and
        ' ExecuteNonQuery need it returned already open.
        Dim db As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()


        Dim sqlstr As String = Localization.ResourceStrings.agff(31518)  '获取所有数据


        Dim cmd As OleDbCommand = New OleDbCommand(sqlstr, db)
        Dim r As OleDb.OleDbDataReader

        Dim i As Int64


        r = cmd.ExecuteReader

        ' Starting at -1 makes the first increment give index 0.
        i = -1  '计数器 初始值 位-1

        Try
        If r.HasRows() = True Then

            Do While r.Read()

                i += 1

                ' Preserve keeps the entries already read while the upper bound grows to i.
                ReDim Preserve values(i)

                values(i) = r.GetValue(0)

            Loop

            r.Close()

            Return True
        End If
        Finally
            ' Closes the reader on every exit path, including an exception from Read.
            r.Close()
        End Try

        ' Reached only when the query returned no rows.
        Return False

    End Function


    ''' <summary>
    ''' Both the query and the table name come from the resource strings, and FillTable does the
    ''' actual filling.
    ''' </summary>
    Public Shared Function LoadTable() As System.Data.DataTable
        Dim table As System.Data.DataTable

        Dim db As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()


        Dim dataname, sqlstr As String


        sqlstr = Localization.ResourceStrings.agff(31558)

        dataname = Localization.ResourceStrings.agff(14320)


        table = FillTable(sqlstr, dataname, db)

        Return table
    End Function


    ''' <summary>
    ''' sql and connection are cast before the Try, so a value of the wrong type there throws to the
    ''' caller. A bad tableName is caught below.
    ''' </summary>
    Public Shared Function FillTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As System.Data.DataTable

        Dim dap As New OleDbDataAdapter


        Dim ds As System.Data.DataSet
        Dim table As System.Data.DataTable


        ds = New System.Data.DataSet


        table = New System.Data.DataTable


        Dim sqlText As String = DirectCast(sql, String)


        Dim cmd As OleDbCommand

        cmd = New OleDbCommand(sqlText, DirectCast(connection, OleDbConnection))

        Try

            dap.SelectCommand = cmd
            dap.Fill(ds, DirectCast(tableName, String)) '表名

            ' Fill stored the rows in ds under tableName, so the same name is used to fetch the
            ' table.
            table = ds.Tables(DirectCast(tableName, String))


            Return table

        Catch ex As Exception
            ' On any failure the empty table created above is returned instead of an exception.
            Return table '捕获异常

        End Try
    End Function


    ''' <summary>
    ''' The key, with each single quote doubled, sits between two resource strings. The result is
    ''' True only if the first Read finds a row.
    ''' </summary>
    Public Shared Function CheckExists(ByVal key As Object) As Boolean
        Dim db As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()

        CheckExists = False


        Dim sqlstr As String
        sqlstr = Localization.ResourceStrings.agff(31598) & Replace(DirectCast(key, String), "'", "''") & Localization.ResourceStrings.agff(7972)
        '查询条件

        Dim cmd As OleDbCommand = New OleDbCommand(sqlstr, db)
        Dim r As OleDb.OleDbDataReader
        '读取数据库  从数据库读取数据


        r = cmd.ExecuteReader()
        Dim readresult As Boolean

        readresult = r.Read


        If readresult Then
            r.Close()
            Return True
        End If

        ' With no row, the function returns the False it was given at the start.
        r.Close()

    End Function


    ''' <summary>
    ''' A new SessionState is returned every time. Revision and Label are set only when a row
    ''' matches, from columns 0 and 1.
    ''' </summary>
    Public Shared Function LoadEntity(ByVal key As Object) As App.Session.SessionState
        Dim state As New App.Session.SessionState, db As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()


        Dim sqlstr As String

        sqlstr = Localization.ResourceStrings.agff(31658) & Replace(DirectCast(key, String), "'", "''") & Localization.ResourceStrings.agff(7972)

        Dim cmd As OleDbCommand = New OleDbCommand(sqlstr, db)
        Dim r As OleDb.OleDbDataReader
        '读取数据库  从数据库读取数据
        r = cmd.ExecuteReader()


        Try
        Dim readresult As Boolean = r.Read
        If readresult Then   '有匹配记录

            ' CLng and CStr convert the Object values that GetValue returns.
            state.Revision = CLng(r.GetValue(0))

            state.Label = CStr(r.GetValue(1))

        End If
        Finally
            r.Close()
        End Try

        Return state

    End Function


    ''' <summary>
    ''' Runs the statement with one VarChar parameter holding the entity's Label. OleDb binds
    ''' parameters by position, not by name. Returns True when at least one row was affected.
    ''' </summary>
    Public Shared Function UpdateEntity(ByVal entity As Object) As Boolean

        UpdateEntity = False
        Dim sqlstr As String
        Dim param() As OleDb.OleDbParameter
        Dim db As OleDb.OleDbConnection
        Dim cmd As OleDbCommand
        Dim returnvalue As Boolean

        sqlstr = Localization.ResourceStrings.agff(31724)

        param = New OleDb.OleDbParameter() {
           New OleDbParameter(Localization.ResourceStrings.agff(22104), OleDbType.VarChar)}

        db = AppCore.Settings2.Slot12.GetOleDbConnection()


        cmd = New OleDbCommand(sqlstr, db)


        returnvalue = (param IsNot Nothing)

        If returnvalue Then cmd.Parameters.AddRange(param)


        ' The value is set after AddRange, and the command still sees it because it holds the same
        ' parameter object. entity must be a SessionState or DirectCast throws.
        param(0).Value = DirectCast(entity, App.Session.SessionState).Label


        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' The key goes into the SQL text, with quotes doubled, while Label is passed as the parameter.
    ''' </summary>
    Public Shared Function InsertEntity(ByVal entity As Object, ByVal key As Object) As Boolean

        Dim sqlstr As String
        Dim param() As OleDb.OleDbParameter
        Dim db As OleDb.OleDbConnection
        Dim cmd As OleDbCommand
        Dim returnvalue As Boolean

        InsertEntity = False


        sqlstr = Localization.ResourceStrings.agff(31788) & Replace(DirectCast(key, String), "'", "''") & Localization.ResourceStrings.agff(7972)


        param = New OleDb.OleDbParameter() {
           New OleDbParameter(Localization.ResourceStrings.agff(22104), OleDbType.VarChar)}


        db = AppCore.Settings2.Slot12.GetOleDbConnection()


        cmd = New OleDbCommand(sqlstr, db)


        returnvalue = (param IsNot Nothing)

        If returnvalue Then cmd.Parameters.AddRange(param)


        param(0).Value = DirectCast(entity, App.Session.SessionState).Label


        If cmd.ExecuteNonQuery() > 0 Then Return True


        Return False
    End Function


    ''' <summary>
    ''' Returns True only when the statement built from the key affected at least one row.
    ''' </summary>
    Public Shared Function RemoveEntity(ByVal key As Object) As Boolean


        Dim db As OleDb.OleDbConnection, sqlstr As String

        sqlstr = Localization.ResourceStrings.agff(31860) & Replace(DirectCast(key, String), "'", "''") & Localization.ResourceStrings.agff(7972)

        db = AppCore.Settings2.Slot12.GetOleDbConnection()


        Dim cmd As OleDbCommand = New OleDbCommand(sqlstr, db)

        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        End If


        Return False

    End Function


    ''' <summary>
    ''' Shared, so it can run before any instance exists.
    ''' </summary>
    Friend Shared Sub InitializeDependencies()
        AppHost2.StartupHelper.aghp()
    End Sub


End Class
End Namespace
