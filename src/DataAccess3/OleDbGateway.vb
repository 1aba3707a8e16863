' Reads and writes one kind of record through an OLE DB connection held by the connector in
' AppCore.Settings2.Slot12, which each method fetches afresh and none opens or closes explicitly.
' Lookups build SQL text by joining resource-string fragments around either two formatted dates or
' a key with its single quotes doubled. GetTableForDateRange and GetTableByKey pass that text to
' FillDataTable, while HasRecords and ReadRecord read it with a data reader. InsertRecord and
' UpdateRecord instead bind seventeen positional parameters from a TimedRecords.TimedRecord, and
' DeleteRecord, like those two, reports whether any row was affected.
Namespace DataAccess3
Friend Class OleDbGateway
    ''' <summary>
    ''' Both arguments must be DateTimePicker controls, or the casts in the SQL line throw
    ''' InvalidCastException. The result holds whatever rows the assembled query returns, under the
    ''' table name shared with GetTableByKey.
    ''' </summary>
    Public Shared Function GetTableForDateRange(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
        Dim resultTable As DataTable
        Dim tableName As String
        Dim sql As String
        Dim connection As System.Data.OleDb.OleDbConnection

        ' On this path FillDataTable's adapter can use the connection whether it is open or
        ' closed, because a data adapter opens a closed connection for the fill and closes it
        ' again afterwards.
        connection = CType(CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        ' Both picker values go through the same format string from resource 4084, so start and
        ' end reach the SQL in one matching text form. The five pieces alternate: fragment, start
        ' date, fragment, end date, closing fragment. Only each picker's Value, date and time, is
        ' used.
        sql = Localization.ResourceStrings.GetString(41230) & Format(CType(startPicker, DateTimePicker).Value, Localization.ResourceStrings.GetString(4084)) & Localization.ResourceStrings.GetString(14302) & Format(CType(endPicker, DateTimePicker).Value, Localization.ResourceStrings.GetString(4084)) & Localization.ResourceStrings.GetString(7972)
        tableName = Localization.ResourceStrings.GetString(14320)
        resultTable = FillDataTable(sql, tableName, connection) '获得数据表
        Return resultTable
    End Function

    ''' <summary>
    ''' Returns the rows matching one key as a DataTable, using the same table name and closing
    ''' fragment as the date-range lookup.
    ''' </summary>
    Public Shared Function GetTableByKey(ByVal key As Object) As DataTable
        Dim resultTable As DataTable
        Dim tableName As String
        Dim sql As String
        Dim connection As System.Data.OleDb.OleDbConnection

        connection = CType(CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        ' Each single quote in the key is doubled before the key is spliced between the fragments,
        ' so a key such as ab'c enters the SQL as ab''c. The key must be a String or convertible
        ' to one by CType.
        sql = Localization.ResourceStrings.GetString(41440) & Replace(CType(key, String), "'", "''") & Localization.ResourceStrings.GetString(7972)
        tableName = Localization.ResourceStrings.GetString(14320)
        resultTable = FillDataTable(sql, tableName, connection)
        Return resultTable
    End Function

    ''' <summary>
    ''' Runs any select text against the given connection and returns the named table from a fresh
    ''' DataSet. All three arguments are cast, so they must be a String, a String and an
    ''' OleDbConnection.
    ''' </summary>
    Public Shared Function FillDataTable(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
        '数据库操作函数：无连接，数据库操作DataTable sql语句DataSet sdatatable oledbconnetcion
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter
        Dim resultSet As DataSet
        Dim resultTable As DataTable
        Dim sql As String
        ' Both containers start out new, so an empty DataTable is ready to return if the fill
        ' fails.
        resultSet = New DataSet
        resultTable = New DataTable
        sql = CType(sqlText, String)
        Dim command As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand(sql, CType(connection, System.Data.OleDb.OleDbConnection))
        Try
            adapter.SelectCommand = command
            ' Fill creates the table under the given name, adds columns from the result schema and
            ' loads every row. A query that returns no rows still yields the table with its
            ' columns.
            adapter.Fill(resultSet, CType(tableName, String))
            resultTable = resultSet.Tables(CType(tableName, String))
            Return resultTable
        Catch ex As Exception
            Return resultTable
        End Try
    End Function

    ''' <summary>
    ''' Reports whether the key query returns at least one row. Only the first Read is checked, so
    ''' one match and many matches both give True.
    ''' </summary>
    Public Shared Function HasRecords(ByVal key As Object) As Boolean
        Dim reader As System.Data.OleDb.OleDbDataReader
        Dim sql As String
        Dim connection As System.Data.OleDb.OleDbConnection
        Dim command As System.Data.OleDb.OleDbCommand
        Dim found As Boolean

        ' ExecuteReader below needs this connection to be open already, because a command, unlike
        ' a data adapter, does not open it.
        connection = CType(CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        ' Uses the same quote doubling as GetTableByKey, with its own leading fragment.
        sql = Localization.ResourceStrings.GetString(41640) & Replace(CType(key, String), "'", "''") & Localization.ResourceStrings.GetString(7972)
        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        reader = CType(command.ExecuteReader(), System.Data.OleDb.OleDbDataReader)
        found = reader.Read() '获取数据表
        ' The reader is closed on both branches before returning. An OLE DB connection allows only
        ' one open reader, so the next command on it would otherwise fail.
        If found Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Loads the first row matching the key into a new TimedRecord. When no row matches, the record
    ''' comes back exactly as its constructor left it, so HasRecords is the way to tell the two
    ''' cases apart.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal key As Object) As TimedRecords.TimedRecord
        Dim record As TimedRecords.TimedRecord
        Dim reader As System.Data.OleDb.OleDbDataReader
        Dim sql As String
        Dim connection As System.Data.OleDb.OleDbConnection
        Dim command As System.Data.OleDb.OleDbCommand

        record = New TimedRecords.TimedRecord
        connection = CType(CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        sql = Localization.ResourceStrings.GetString(41706) & Replace(CType(key, String), "'", "''") & Localization.ResourceStrings.GetString(7972)
        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        reader = CType(command.ExecuteReader(), System.Data.OleDb.OleDbDataReader)
        Try
        ' Columns are read by position from 0 to 17, so the select text must list them in this
        ' order: elapsed ticks, creation time, then the text and numeric fields as assigned below.
        ' A DBNull in any column makes its CLng, CDate, CStr or CDbl conversion throw, which stops
        ' the filling partway.
        If reader.Read() Then
            record.ElapsedTicks = CLng(reader.GetValue(0))
            record.CreatedAt = CDate(reader.GetValue(1))
            record.Title = CStr(reader.GetValue(2))
            record.Category = CStr(reader.GetValue(3))
            record.Owner = CStr(reader.GetValue(4))
            record.Region = CStr(reader.GetValue(5))
            record.Channel = CStr(reader.GetValue(6))
            record.Reference = CStr(reader.GetValue(7))
            record.Remarks = CStr(reader.GetValue(8))
            record.Summary = CStr(reader.GetValue(9))
            record.Details = CStr(reader.GetValue(10))
            record.Source = CStr(reader.GetValue(11))
            record.Ratio = CDbl(reader.GetValue(12))
            record.Weight = CDbl(reader.GetValue(13))
            record.Tag = CStr(reader.GetValue(14))
            record.Score = CDbl(reader.GetValue(15))
            record.Payload = CStr(reader.GetValue(16))
            record.Note = CStr(reader.GetValue(17))
        End If
        Finally
            ' The Finally block closes the reader even when a conversion throws. This frees the
            ' connection for its next command before the exception reaches the caller.
            reader.Close()
        End Try
        Return record
    End Function

    ''' <summary>
    ''' Inserts a TimedRecord through a parameterised command and returns True when at least one row
    ''' was added. The record must be a TimedRecords.TimedRecord, or each CType below throws.
    ''' </summary>
    Public Shared Function InsertRecord(ByVal record As Object) As Boolean
        Dim sql As String
        Dim connection As System.Data.OleDb.OleDbConnection
        Dim command As System.Data.OleDb.OleDbCommand

        sql = Localization.ResourceStrings.GetString(41910)
        ' OLE DB binds text-command parameters by position, not by name, so this array's order
        ' must match the placeholders in the insert text. The 17 entries pair DBTimeStamp with
        ' CreatedAt, Decimal with Ratio, Weight and Score, and VarChar with the rest.
        ' ElapsedTicks, which ReadRecord reads back, has no parameter here.
        Dim parameterList As System.Data.OleDb.OleDbParameter() = New System.Data.OleDb.OleDbParameter() {
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42268), System.Data.OleDb.OleDbType.DBTimeStamp),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42282), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42296), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22040), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22026), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42310), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42320), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22104), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22114), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22134), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22144), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22166), System.Data.OleDb.OleDbType.[Decimal]),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42330), System.Data.OleDb.OleDbType.[Decimal]),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22124), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42340), System.Data.OleDb.OleDbType.[Decimal]),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42354), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42368), System.Data.OleDb.OleDbType.VarChar)}
        connection = CType(CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        If parameterList IsNot Nothing Then
            command.Parameters.AddRange(parameterList)
        End If
        ' Values are set after AddRange, which works because the command holds the same parameter
        ' objects as the array. Index 0 takes CreatedAt, and indices 11, 12 and 14 take the Double
        ' fields Ratio, Weight and Score.
        parameterList(0).Value = CType(record, TimedRecords.TimedRecord).CreatedAt
        parameterList(1).Value = CType(record, TimedRecords.TimedRecord).Title
        parameterList(2).Value = CType(record, TimedRecords.TimedRecord).Category
        parameterList(3).Value = CType(record, TimedRecords.TimedRecord).Owner
        parameterList(4).Value = CType(record, TimedRecords.TimedRecord).Region
        parameterList(5).Value = CType(record, TimedRecords.TimedRecord).Channel
        parameterList(6).Value = CType(record, TimedRecords.TimedRecord).Reference
        parameterList(7).Value = CType(record, TimedRecords.TimedRecord).Remarks
        parameterList(8).Value = CType(record, TimedRecords.TimedRecord).Summary
        parameterList(9).Value = CType(record, TimedRecords.TimedRecord).Details
        parameterList(10).Value = CType(record, TimedRecords.TimedRecord).Source
        parameterList(11).Value = CType(record, TimedRecords.TimedRecord).Ratio
        parameterList(12).Value = CType(record, TimedRecords.TimedRecord).Weight
        parameterList(13).Value = CType(record, TimedRecords.TimedRecord).Tag
        parameterList(14).Value = CType(record, TimedRecords.TimedRecord).Score
        parameterList(15).Value = CType(record, TimedRecords.TimedRecord).Payload
        parameterList(16).Value = CType(record, TimedRecords.TimedRecord).Note
        ' ExecuteNonQuery returns the number of rows affected, so a one-row insert gives 1 and
        ' True. A database error throws instead of returning False.
        Return command.ExecuteNonQuery() > 0
    End Function

    ''' <summary>
    ''' Writes a TimedRecord with the update text from resource 42380. It binds exactly the same 17
    ''' parameters as InsertRecord, in the same order and from the same fields.
    ''' </summary>
    Public Shared Function UpdateRecord(ByVal record As Object) As Boolean
        Dim sql As String
        Dim connection As System.Data.OleDb.OleDbConnection
        Dim command As System.Data.OleDb.OleDbCommand

        sql = Localization.ResourceStrings.GetString(42380)
        ' No extra parameter is added for a row key, so every placeholder in the update text,
        ' including any in its condition, draws from these 17 positional values.
        Dim parameterList As System.Data.OleDb.OleDbParameter() = New System.Data.OleDb.OleDbParameter() {
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42268), System.Data.OleDb.OleDbType.DBTimeStamp),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42282), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42296), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22040), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22026), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42310), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42320), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22104), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22114), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22134), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22144), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22166), System.Data.OleDb.OleDbType.[Decimal]),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42330), System.Data.OleDb.OleDbType.[Decimal]),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(22124), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42340), System.Data.OleDb.OleDbType.[Decimal]),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42354), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.GetString(42368), System.Data.OleDb.OleDbType.VarChar)}
        connection = CType(CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        If parameterList IsNot Nothing Then
            command.Parameters.AddRange(parameterList)
        End If
        parameterList(0).Value = CType(record, TimedRecords.TimedRecord).CreatedAt
        parameterList(1).Value = CType(record, TimedRecords.TimedRecord).Title
        parameterList(2).Value = CType(record, TimedRecords.TimedRecord).Category
        parameterList(3).Value = CType(record, TimedRecords.TimedRecord).Owner
        parameterList(4).Value = CType(record, TimedRecords.TimedRecord).Region
        parameterList(5).Value = CType(record, TimedRecords.TimedRecord).Channel
        parameterList(6).Value = CType(record, TimedRecords.TimedRecord).Reference
        parameterList(7).Value = CType(record, TimedRecords.TimedRecord).Remarks
        parameterList(8).Value = CType(record, TimedRecords.TimedRecord).Summary
        parameterList(9).Value = CType(record, TimedRecords.TimedRecord).Details
        parameterList(10).Value = CType(record, TimedRecords.TimedRecord).Source
        parameterList(11).Value = CType(record, TimedRecords.TimedRecord).Ratio
        parameterList(12).Value = CType(record, TimedRecords.TimedRecord).Weight
        parameterList(13).Value = CType(record, TimedRecords.TimedRecord).Tag
        parameterList(14).Value = CType(record, TimedRecords.TimedRecord).Score
        parameterList(15).Value = CType(record, TimedRecords.TimedRecord).Payload
        parameterList(16).Value = CType(record, TimedRecords.TimedRecord).Note
        ' Returns True when the update changed at least one row. If no row matched, the result is
        ' False rather than an error.
        If command.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Removes rows for a key, escaping its quotes as the other key lookups do, and returns True
    ''' when any row was removed.
    ''' </summary>
    Public Shared Function DeleteRecord(ByVal key As Object) As Boolean
        Dim sql As String
        Dim connection As System.Data.OleDb.OleDbConnection
        Dim command As System.Data.OleDb.OleDbCommand

        sql = Localization.ResourceStrings.GetString(42746) & Replace(CType(key, String), "'", "''") & Localization.ResourceStrings.GetString(7972)
        connection = CType(CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        ' A key that matches no row affects 0 rows and gives False. Several affected rows still
        ' give just True, with no count returned.
        If command.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
End Namespace
