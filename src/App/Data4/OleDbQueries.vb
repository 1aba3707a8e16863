' Shared helpers that run commands on the OleDb connection from Settings2.Slot12 and turn the
' results into string arrays, DataTables, RecordState objects or success flags. All command text
' comes from ResourceStrings.agff. Where a name must appear in that text, its single quotes are
' doubled and it is spliced between two resource strings. SaveRecord and UpdateRecord also pass
' Name and Description as positional parameters. None of the reader or non-query methods open the
' connection, so it must already be open when they are called.
Imports System.Data.OleDb
Imports AppCore
Imports Localization
Imports App.Models3

Namespace App.Data4
Friend Class OleDbQueries
    ''' <summary>
    ''' 获取提佣率
    ''' </summary>
    ''' <param name="strRate"></param>
    ''' <remarks></remarks>
    Public Shared Function FillStringArray(ByRef strRate() As String) As Boolean
        ' Copies the first column of every row into strRate, growing the array by one slot per
        ' row. Because i starts at -1, the first row lands at index 0, so three rows give indices
        ' 0 to 2. ReDim Preserve resizes the array to the row count, so a longer array passed in
        ' is cut down. With no rows, the array is left as passed and False is returned.
        Dim connection As OleDbConnection
        Dim sqlString As String

        Dim command As OleDb.OleDbCommand = Nothing
        Dim dataReader As OleDbDataReader = Nothing
        Dim i As Long
        Dim bCon As Boolean, bHasStrTCRate As Boolean

        connection = Settings2.Slot12.GetOleDbConnection()
        sqlString = ResourceStrings.agff(31084)

        command = New OleDbCommand(sqlString, connection)

        dataReader = command.ExecuteReader
        i = -1

        bCon = dataReader.HasRows
        Try
        If bCon Then
            bHasStrTCRate = dataReader.Read
            Do While bHasStrTCRate
                i = i + 1

                ReDim Preserve strRate(i)
                strRate(i) = dataReader.GetValue(0)

                bHasStrTCRate = dataReader.Read
            Loop
            FillStringArray = True
        Else
            FillStringArray = False
        End If
        Finally
            ' Closing the reader in Finally frees the connection for its next command, even if the
            ' loop fails.
            dataReader.Close()
        End Try
    End Function

    ''' <summary>
    ''' 取提成率
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function QueryTable() As DataTable
        ' Passes both the query text and the result-table name to FillDataTable, so a failed query
        ' returns an empty table rather than Nothing.
        Dim connection As OleDbConnection
        Dim sqlString As String
        Dim tableName As String

        connection = Settings2.Slot12.GetOleDbConnection()

        sqlString = ResourceStrings.agff(31124)
        tableName = ResourceStrings.agff(14320)

        QueryTable = FillDataTable(sqlString, tableName, connection)

    End Function

    ''' <summary>
    ''' 数据转换
    ''' </summary>
    ''' <param name="sql">sql语句</param>
    ''' <param name="tableName">表名</param>
    ''' <param name="connection">数据库连接</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function FillDataTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
        Dim objCommand As OleDbCommand
        Dim objAdapter As OleDbDataAdapter
        Dim objDataTable As DataTable
        Dim strSQL As String
        Dim _Dataset As DataSet

        ' The adapter's Fill opens the connection itself when it is closed and restores that state
        ' afterwards, so unlike the reader methods this one also works with a closed connection.
        objAdapter = New OleDbDataAdapter()

        _Dataset = New DataSet()

        objDataTable = New DataTable()
        strSQL = sql

        objCommand = New OleDbCommand(strSQL, connection)

        Try
            objAdapter.SelectCommand = objCommand

            objAdapter.Fill(_Dataset, CType(tableName, String))

            objDataTable = _Dataset.Tables(CType(tableName, String))
            Return objDataTable

        Catch _Ex As Exception

            ' A failure inside the Try returns the empty DataTable created beforehand, so callers
            ' see zero rows instead of Nothing.
            Return objDataTable

        End Try

    End Function

    ''' <summary>
    ''' 查询某种提成率是否存在
    ''' </summary>
    ''' <param name="strName">提成名称</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteLookup(ByVal strName) As Boolean
        Dim connection As OleDbConnection
        Dim sqlString As String

        Dim command As OleDb.OleDbCommand = Nothing
        Dim dataReader As OleDbDataReader
        Dim bHasTCRateObj As Boolean

        connection = Settings2.Slot12.GetOleDbConnection()

        ' Single quotes in the name are doubled, the usual escape for a quote inside an SQL string
        ' literal, so "Rep's rate" becomes "Rep''s rate". The result is True as soon as one row
        ' can be read.
        sqlString = ResourceStrings.agff(31168) & Replace(CStr(strName), "'", "''") & ResourceStrings.agff(7972)

        command = New OleDbCommand(sqlString, connection)

        dataReader = command.ExecuteReader()

        bHasTCRateObj = dataReader.Read
        If bHasTCRateObj Then
            dataReader.Close()
            ExecuteLookup = True
        Else
            dataReader.Close()
            ExecuteLookup = False
        End If
    End Function

    ''' <summary>
    ''' 取得某种提成率的信息
    ''' </summary>
    ''' <param name="strTCName">提成名称</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReadPageRecord(ByVal strTCName) As RecordState
        Dim TCRateObj As RecordState

        Dim connection As OleDbConnection
        Dim sqlString As String

        Dim command As OleDb.OleDbCommand = Nothing
        Dim dataReader As OleDbDataReader
        Dim bHasTCRateObj As Boolean

        ' A new RecordState is returned on both branches. When no row is found, the caller gets
        ' the unfilled object rather than Nothing and must check its fields to tell.
        TCRateObj = New RecordState()

        connection = Settings2.Slot12.GetOleDbConnection()

        sqlString = ResourceStrings.agff(31228) & Replace(CStr(strTCName), "'", "''") & ResourceStrings.agff(7972)

        command = New OleDbCommand(sqlString, connection)

        dataReader = command.ExecuteReader()

        bHasTCRateObj = dataReader.Read

        If bHasTCRateObj Then
            TCRateObj.Id = dataReader.GetValue(0)
            TCRateObj.Name = dataReader.GetValue(1)
            ' Only Description is guarded. If reading or converting the third column fails, as
            ' converting a database null to a string does, it becomes an empty string. Id and Name
            ' are assigned without this guard.
            Try
                TCRateObj.Description = dataReader.GetValue(2)
            Catch ex As Exception
                TCRateObj.Description = ""
            End Try

            dataReader.Close()
            ReadPageRecord = TCRateObj
        Else
            dataReader.Close()
            ReadPageRecord = TCRateObj
        End If
    End Function

    ''' <summary>
    ''' 新增提成率
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function SaveRecord(ByVal obj) As Boolean
        Dim connection As OleDbConnection
        Dim sqlString As String

        Dim command As OleDb.OleDbCommand = Nothing
        Dim paramterArray() As System.Data.OleDb.OleDbParameter
        Dim bHasTCRateObj As Boolean

        sqlString = ResourceStrings.agff(31300)

        ' OleDb binds parameters by position, not by name, so Name must stay first and Description
        ' second to match the order the command text expects.
        paramterArray = New OleDbParameter() {New OleDbParameter(ResourceStrings.agff(22114), OleDb.OleDbType.VarChar), _
                                              New OleDbParameter(ResourceStrings.agff(29228), OleDb.OleDbType.VarChar)}

        connection = Settings2.Slot12.GetOleDbConnection()

        command = New OleDbCommand(sqlString, connection)

        bHasTCRateObj = paramterArray IsNot Nothing
        If bHasTCRateObj Then
            command.Parameters.AddRange(paramterArray)
        End If

        ' The values are set after AddRange, which works because the command holds these same
        ' parameter objects. obj must be a RecordState, or the cast throws.
        paramterArray(0).Value = CType(obj, RecordState).Name

        paramterArray(1).Value = CType(obj, RecordState).Description

        If command.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' 更新提成
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <param name="strName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function UpdateRecord(ByVal obj, ByVal strName) As Boolean
        Dim connection As OleDbConnection
        Dim sqlString As String

        Dim command As OleDb.OleDbCommand = Nothing
        Dim paramterArray() As System.Data.OleDb.OleDbParameter
        Dim bHasTCRateObj As Boolean

        ' strName is spliced into the text with its quotes doubled. Name and Description from obj
        ' are bound as the same two positional parameters that SaveRecord uses, and True means at
        ' least one row was affected.
        sqlString = ResourceStrings.agff(31378) & Replace(CStr(strName), "'", "''") & ResourceStrings.agff(7972)

        paramterArray = New OleDbParameter() {New OleDbParameter(ResourceStrings.agff(22114), OleDb.OleDbType.VarChar), _
                                              New OleDbParameter(ResourceStrings.agff(29228), OleDb.OleDbType.VarChar)}

        connection = Settings2.Slot12.GetOleDbConnection()

        command = New OleDbCommand(sqlString, connection)

        bHasTCRateObj = paramterArray IsNot Nothing
        If bHasTCRateObj Then
            command.Parameters.AddRange(paramterArray)
        End If

        paramterArray(0).Value = CType(obj, RecordState).Name

        paramterArray(1).Value = CType(obj, RecordState).Description

        If command.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' 删除提成
    ''' </summary>
    ''' <param name="strName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function RecordExists(ByVal strName) As Boolean
        Dim connection As OleDbConnection
        Dim sqlString As String

        Dim command As OleDb.OleDbCommand = Nothing

        ' The result only reports whether any row was affected. ExecuteNonQuery returns -1 for
        ' statements such as a SELECT, so those also give False.
        sqlString = ResourceStrings.agff(31464) & Replace(CStr(strName), "'", "''") & ResourceStrings.agff(7972)

        connection = Settings2.Slot12.GetOleDbConnection()

        command = New OleDbCommand(sqlString, connection)

        If command.ExecuteNonQuery() <= 0 Then
            Return False
        End If
        Return True
    End Function

End Class

End Namespace
