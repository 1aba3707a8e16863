' Reads and writes ConnectionSettings rows through OLE DB. Each shared method gets its connection
' from Settings2.Slot12.GetOleDbConnection and its SQL text from ResourceStrings.agff by number.
' The readers fill a string array one row at a time, test for a matching row, load one row into a
' ConnectionSettings, or fill a DataTable through FillDataTable. The writers run non-queries and
' report whether any row changed. Any name placed directly into SQL text first passes through
' EscapeSql.
Imports AppCore
Imports App.Config
Imports Localization

Namespace DataAccess
Class DatabaseReader
    ''' <summary>
    ''' Returns False and leaves rows untouched when the query yields no rows. Otherwise rows ends
    ''' up holding the first column of each row in reader order, and the method returns True.
    ''' </summary>
    Public Shared Function TryReadRows(ByRef rows As String()) As Boolean
        Dim result As Boolean
        Dim connection As System.Data.OleDb.OleDbConnection, sql As String, command As System.Data.OleDb.OleDbCommand, reader As System.Data.OleDb.OleDbDataReader, index As Long, hasRows As Boolean
        connection = Settings2.Slot12.GetOleDbConnection()
        sql = ResourceStrings.agff(22770)
        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader()
        ' Starting at -1 makes the first increment land on index 0, so after three rows index is 2
        ' and rows has length 3.
        index = -1
        hasRows = reader.HasRows
        If Not hasRows Then
            reader.Close()
            result = False
            Return result
        End If
        Try
            Do While reader.Read()
                index += 1
                ' ReDim Preserve resizes to exactly index + 1 slots and keeps earlier values, so
                ' the final length equals the row count whatever array the caller passed in.
                ReDim Preserve rows(CInt(index))
                rows(CInt(index)) = CStr(reader.GetValue(0))
            Loop
        Finally
            ' Finally closes the reader even when a value fails the CStr conversion partway
            ' through.
            reader.Close()
        End Try
        result = True
        Return result
    End Function

    ''' <summary>
    ''' Works the same way as TryReadRows and differs only in the number of the SQL text it fetches.
    ''' </summary>
    Public Shared Function TryFillRows(ByRef rows As String()) As Boolean
        Dim result As Boolean
        Dim connection As System.Data.OleDb.OleDbConnection, sql As String, command As System.Data.OleDb.OleDbCommand, reader As System.Data.OleDb.OleDbDataReader, index As Long, hasRows As Boolean
        connection = Settings2.Slot12.GetOleDbConnection()
        sql = ResourceStrings.agff(29386)
        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader()
        index = -1
        hasRows = reader.HasRows
        If Not hasRows Then
            reader.Close()
            result = False
            Return result
        End If
        Try
            Do While reader.Read()
                index += 1
                ReDim Preserve rows(CInt(index))
                rows(CInt(index)) = CStr(reader.GetValue(0))
            Loop
        Finally
            reader.Close()
        End Try
        result = True
        Return result
    End Function

    ''' <summary>
    ''' Both the query and the name the table is stored under come from the lookup, and
    ''' FillDataTable does the work.
    ''' </summary>
    Public Shared Function QueryTable() As DataTable
        Dim table As DataTable, tableName As String, sql As String, connection As System.Data.OleDb.OleDbConnection
        connection = Settings2.Slot12.GetOleDbConnection()
        sql = ResourceStrings.agff(29430)
        tableName = ResourceStrings.agff(14320)
        table = FillDataTable(sql, tableName, connection)
        Return table
    End Function

    ''' <summary>
    ''' 获取表
    ''' </summary>
    ''' <param name="sql">SQL</param>
    ''' <param name="connection">Connection</param>
    Public Shared Function FillDataTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
        ' Unlike ExecuteReader in the other methods, OleDbDataAdapter.Fill opens a closed
        ' connection itself and restores its state afterward. The arguments arrive as Object, so
        ' sql and tableName must be Strings and connection an OleDbConnection, or the casts throw
        ' before the Try is reached.
        Dim adapter As System.Data.OleDb.OleDbDataAdapter, dataSet As DataSet, table As DataTable, commandText As String, command As System.Data.OleDb.OleDbCommand
        Dim result As DataTable
        adapter = New System.Data.OleDb.OleDbDataAdapter()
        dataSet = New DataSet()
        table = New DataTable()
        commandText = DirectCast(sql, String)
        command = New System.Data.OleDb.OleDbCommand(commandText, CType(connection, System.Data.OleDb.OleDbConnection))
        Try
            adapter.SelectCommand = command
            ' Fill stores the result set in dataSet under tableName, and the next line uses the
            ' same name to fetch it back.
            adapter.Fill(dataSet, DirectCast(tableName, String))
            table = dataSet.Tables(DirectCast(tableName, String))
            result = table
        Catch ex As Exception
            ' A failure during the fill returns the empty DataTable created at the start, so
            ' callers get an empty table in place of an exception.
            result = table
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns True when the query yields at least one row, and only the first row is read.
    ''' </summary>
    Public Shared Function CheckRecordExists(ByVal name As Object) As Boolean
        Dim result As Boolean
        Dim connection As System.Data.OleDb.OleDbConnection, sql As String, command As System.Data.OleDb.OleDbCommand, reader As System.Data.OleDb.OleDbDataReader, found As Boolean
        connection = Settings2.Slot12.GetOleDbConnection()
        ' The escaped name sits between a query fragment and the closing fragment 7972, which
        ' every SQL builder here appends after the name.
        sql = ResourceStrings.agff(29484) & EscapeSql(name) & ResourceStrings.agff(7972)
        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader()
        found = reader.Read()
        If found Then
            reader.Close()
            result = True
        Else
            reader.Close()
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Always returns a ConnectionSettings, filled from the first matching row or left with its
    ''' defaults when no row matches.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal name As Object) As ConnectionSettings
        Dim result As ConnectionSettings, settings As ConnectionSettings
        Dim connection As System.Data.OleDb.OleDbConnection, sql As String, command As System.Data.OleDb.OleDbCommand, reader As System.Data.OleDb.OleDbDataReader, found As Boolean
        settings = New ConnectionSettings()
        connection = Settings2.Slot12.GetOleDbConnection()
        sql = ResourceStrings.agff(29552) & EscapeSql(name) & ResourceStrings.agff(7972)
        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader()
        found = reader.Read()
        If found Then
            Try
                ' Column positions are fixed: 0 goes to RetryCount, 1 to ServerAddress and 2 to
                ' DatabaseName, so the query must return them in that order.
                settings.RetryCount = CLng(reader.GetValue(0))
                settings.ServerAddress = CStr(reader.GetValue(1))
                settings.DatabaseName = CStr(reader.GetValue(2))
            Finally
                reader.Close()
            End Try
            result = settings
        Else
            reader.Close()
            result = settings
        End If
        Return result
    End Function

    ''' <summary>
    ''' record must be a ConnectionSettings or CType throws. The method returns True when at least
    ''' one row is affected.
    ''' </summary>
    Public Shared Function UpdateRecord(ByVal record As Object) As Boolean
        Dim sql As String, parameters As System.Data.OleDb.OleDbParameter(), connection As System.Data.OleDb.OleDbConnection, command As System.Data.OleDb.OleDbCommand, hasParameters As Boolean
        sql = ResourceStrings.agff(29640)
        ' OLE DB binds parameters by position rather than by name, so the order of this array must
        ' match the order of the placeholders in the SQL.
        parameters = New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(29736), System.Data.OleDb.OleDbType.VarChar), New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(29752), System.Data.OleDb.OleDbType.VarChar)}
        connection = Settings2.Slot12.GetOleDbConnection()
        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        hasParameters = parameters IsNot Nothing
        If hasParameters Then
            command.Parameters.AddRange(parameters)
        End If
        ' Values are set after AddRange, which works because the command's collection holds these
        ' same parameter objects.
        parameters(0).Value = CType(record, ConnectionSettings).ServerAddress
        parameters(1).Value = CType(record, ConnectionSettings).DatabaseName
        If command.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function InsertRecord(ByVal record As Object) As Boolean
        Dim sql As String, parameters As System.Data.OleDb.OleDbParameter(), connection As System.Data.OleDb.OleDbConnection, command As System.Data.OleDb.OleDbCommand, hasParameters As Boolean
        ' Besides the two bound parameters, the escaped ServerAddress is also written into the SQL
        ' text itself.
        sql = ResourceStrings.agff(29764) & EscapeSql(CType(record, ConnectionSettings).ServerAddress) & ResourceStrings.agff(7972)
        parameters = New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(29736), System.Data.OleDb.OleDbType.VarChar), New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(29752), System.Data.OleDb.OleDbType.VarChar)}
        connection = Settings2.Slot12.GetOleDbConnection()
        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        hasParameters = parameters IsNot Nothing
        If hasParameters Then
            command.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = CType(record, ConnectionSettings).ServerAddress
        parameters(1).Value = CType(record, ConnectionSettings).DatabaseName
        If command.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns True only when the statement affected at least one row, so a name with no matching
    ''' row yields False.
    ''' </summary>
    Public Shared Function RemoveRecord(ByVal name As Object) As Boolean
        Dim sql As String, connection As System.Data.OleDb.OleDbConnection, command As System.Data.OleDb.OleDbCommand
        sql = ResourceStrings.agff(29874) & EscapeSql(name) & ResourceStrings.agff(7972)
        connection = Settings2.Slot12.GetOleDbConnection()
        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        If command.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Doubling each single quote keeps the value inside a quoted SQL literal, so it's becomes
    ''' it''s. Nothing passes through unchanged, and a value that is not a String makes DirectCast
    ''' throw.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As Object) As String
        Dim text As String = DirectCast(value, String)
        If text Is Nothing Then Return Nothing
        Return text.Replace("'", "''")
    End Function
End Class
End Namespace
