Imports System.Data.OleDb
Imports AppCore
Imports ge
Imports Localization

Namespace Ordering.Data

    ''' <summary>
    ''' Shared data-access helpers for order and sales rows over OleDb. Each call gets its
    ''' connection from Settings2.Slot12 and never opens or closes it itself. Table loaders build
    ''' SQL text and pass it to FillTable. Single-row readers use a data reader to fill an
    ''' OrderRecord. InsertOrder and UpdateOrder bind 21 parameters in one fixed order.
    ''' </summary>
    Friend Class OrderQueries

        ''' <summary>
        ''' Both picker arguments are cast to DateTimePicker, so any other type throws
        ''' InvalidCastException before a query is built. Each date is formatted with the agff(4084)
        ''' format string and placed between fixed fragments. The result comes from FillTable, so a
        ''' failed query still returns a table rather than throwing.
        ''' </summary>
        Public Shared Function LoadSalesByDateRange(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim table As DataTable
            Dim tableName, sql As String
            Dim conn As OleDbConnection
            ' DataAdapter.Fill opens a closed connection and closes it again. ExecuteReader and
            ' ExecuteNonQuery, used by the other methods, need the connection already open.
            conn = Settings2.Slot12.GetOleDbConnection()
            sql = ResourceStrings.agff(64492) & Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(22978) & Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(20008)
            ' All four table loaders use the table name from agff(14320), so their DataTables
            ' carry the same TableName whatever query produced them.
            tableName = ResourceStrings.agff(14320)
            table = FillTable(sql, tableName, conn)
            LoadSalesByDateRange = table
        End Function

        ''' <summary>
        ''' The key goes through CStr and is spliced between agff(64736) and the closing fragment
        ''' agff(7972). LoadDailySales, OrderExists, ReadOrderRecord and DeleteOrder build their SQL
        ''' with the same closing fragment.
        ''' </summary>
        Public Shared Function LoadSalesByDate(ByVal key As Object) As DataTable
            Dim table As DataTable
            Dim tableName, sql As String
            Dim conn As OleDbConnection
            conn = Settings2.Slot12.GetOleDbConnection()
            sql = ResourceStrings.agff(64736) & CStr(key) & ResourceStrings.agff(7972)
            tableName = ResourceStrings.agff(14320)
            table = FillTable(sql, tableName, conn)
            LoadSalesByDate = table
        End Function

        ''' <summary>
        ''' The condition text comes first, then agff(65136), then the same start, separator, end,
        ''' tail sequence as LoadSalesByDateRange. ReadOrder uses this exact layout with a different
        ''' leading fragment.
        ''' </summary>
        Public Shared Function LoadFilteredSales(ByVal startPicker As Object, ByVal endPicker As Object, ByVal condition As Object) As DataTable
            Dim table As DataTable
            Dim tableName, sql As String
            Dim conn As OleDbConnection
            conn = Settings2.Slot12.GetOleDbConnection()
            sql = ResourceStrings.agff(64958) & CStr(condition) & ResourceStrings.agff(65136) & Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(22978) & Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(20008)
            tableName = ResourceStrings.agff(14320)
            table = FillTable(sql, tableName, conn)
            LoadFilteredSales = table
        End Function

        ''' <summary>
        ''' Same shape as LoadSalesByDate; only the leading fragment agff(65200) differs.
        ''' </summary>
        Public Shared Function LoadDailySales(ByVal key As Object) As DataTable
            Dim table As DataTable
            Dim tableName, sql As String
            Dim conn As OleDbConnection
            conn = Settings2.Slot12.GetOleDbConnection()
            sql = ResourceStrings.agff(65200) & CStr(key) & ResourceStrings.agff(7972)
            tableName = ResourceStrings.agff(14320)
            table = FillTable(sql, tableName, conn)
            LoadDailySales = table
        End Function

        ''' <summary>
        ''' Reads only the first row of the result. When there is no row, it returns a new
        ''' OrderRecord with its fields at their defaults, so callers get an object either way.
        ''' </summary>
        Public Shared Function ReadOrder(ByVal startPicker As Object, ByVal endPicker As Object, ByVal condition As Object) As OrderRecord
            Dim record As OrderRecord
            Dim conn As OleDbConnection
            Dim sql As String
            Dim cmd As OleDbCommand
            Dim reader As OleDbDataReader
            Dim hasRow As Boolean
            record = New OrderRecord()
            conn = Settings2.Slot12.GetOleDbConnection()
            sql = ResourceStrings.agff(65422) & CStr(condition) & ResourceStrings.agff(65136) & Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(22978) & Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(20008)
            cmd = New OleDbCommand(sql, conn)
            ' The reader is closed on both the no-row path and the normal path before returning.
            ' An OleDb connection allows only one open data reader at a time, so this frees the
            ' connection for the next command.
            reader = cmd.ExecuteReader()
            hasRow = reader.Read()
            If Not hasRow Then
                reader.Close()
                ReadOrder = record
                Exit Function
            End If
            Try
                ' Columns 0, 1 and 2 map to Offset, Limit and Threshold. Each conversion sits in
                ' its own Try, so one column that fails CDbl (for example DBNull) leaves only that
                ' field at its default. If column 1 is DBNull, Offset and Threshold are still
                ' filled.
                record.Offset = CDbl(reader.GetValue(0))
            Catch ex As Exception
            End Try
            Try
                record.Limit = CDbl(reader.GetValue(1))
            Catch ex As Exception
            End Try
            Try
                record.Threshold = CDbl(reader.GetValue(2))
            Catch ex As Exception
            End Try
            reader.Close()
            ReadOrder = record
        End Function

        ''' <summary>
        ''' All arguments are typed Object and converted here. The OleDbConnection cast sits outside
        ''' the Try, so a wrong connection type throws to the caller.
        ''' </summary>
        Public Shared Function FillTable(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim adapter As OleDbDataAdapter
            Dim ds As DataSet
            Dim table As DataTable
            Dim sql As String
            Dim cmd As OleDbCommand
            adapter = New OleDbDataAdapter()
            ds = New DataSet()
            table = New DataTable()
            sql = CStr(sqlText)
            ' Inside the Try, any failure returns the empty DataTable created above, with no rows
            ' and no columns. A failed query and a query with an empty result both return a table
            ' with no rows.
            cmd = New OleDbCommand(sql, CType(connection, OleDbConnection))
            Try
                adapter.SelectCommand = cmd
                ' Fill adds a table under the given name to the new DataSet. The next line looks
                ' it up by that same name, so the two CStr(tableName) values must match.
                adapter.Fill(ds, CStr(tableName))
                table = ds.Tables(CStr(tableName))
                FillTable = table
            Catch ex As Exception
                FillTable = table
            End Try
        End Function

        ''' <summary>
        ''' Returns True as soon as one row is read; the row's values are never examined. The reader
        ''' is closed on both branches before returning.
        ''' </summary>
        Public Shared Function OrderExists(ByVal key As Object) As Boolean
            Dim conn As OleDbConnection
            Dim sql As String
            Dim cmd As OleDbCommand
            Dim reader As OleDbDataReader
            Dim found As Boolean
            conn = Settings2.Slot12.GetOleDbConnection()
            sql = ResourceStrings.agff(65572) & CStr(key) & ResourceStrings.agff(7972)
            cmd = New OleDbCommand(sql, conn)
            reader = cmd.ExecuteReader()
            found = reader.Read()
            If found Then
                reader.Close()
                OrderExists = True
            Else
                reader.Close()
                OrderExists = False
            End If
        End Function

        ''' <summary>
        ''' Expects at least 22 columns in a fixed order. Unlike ReadOrder, no conversion is
        ''' guarded, so a DBNull in any column throws InvalidCastException out of this method. With
        ''' no row, it returns a default OrderRecord like ReadOrder does.
        ''' </summary>
        Public Shared Function ReadOrderRecord(ByVal key As Object) As OrderRecord
            Dim record As OrderRecord
            Dim conn As OleDbConnection
            Dim sql As String
            Dim cmd As OleDbCommand
            Dim reader As OleDbDataReader
            Dim hasRow As Boolean
            record = New OrderRecord()
            conn = Settings2.Slot12.GetOleDbConnection()
            sql = ResourceStrings.agff(65638) & CStr(key) & ResourceStrings.agff(7972)
            cmd = New OleDbCommand(sql, conn)
            reader = cmd.ExecuteReader()
            hasRow = reader.Read()
            If Not hasRow Then
                reader.Close()
                ReadOrderRecord = record
                Exit Function
            End If
            ' Revision is read from column 0 but is never bound by InsertOrder or UpdateOrder.
            ' Columns 1 through 21 line up with their parameters 0 through 20: column n feeds the
            ' field that parameter n-1 writes. Reordering either list means reordering both, plus
            ' the SQL text.
            record.Revision = CLng(reader.GetValue(0))
            record.LastUpdated = CDate(reader.GetValue(1))
            record.Title = CStr(reader.GetValue(2))
            record.Subtitle = CStr(reader.GetValue(3))
            record.Notes = CStr(reader.GetValue(4))
            record.Prefix = CStr(reader.GetValue(5))
            record.Suffix = CStr(reader.GetValue(6))
            record.Header = CStr(reader.GetValue(7))
            record.Footer = CStr(reader.GetValue(8))
            record.Tag = CStr(reader.GetValue(9))
            record.[Alias] = CStr(reader.GetValue(10))
            record.Message = CStr(reader.GetValue(11))
            record.Comment = CStr(reader.GetValue(12))
            record.Scale = CDbl(reader.GetValue(13))
            record.Offset = CDbl(reader.GetValue(14))
            record.Description = CStr(reader.GetValue(15))
            record.Rate = CDbl(reader.GetValue(16))
            record.Limit = CDbl(reader.GetValue(17))
            record.Threshold = CDbl(reader.GetValue(18))
            record.Caption = CStr(reader.GetValue(19))
            record.Summary = CStr(reader.GetValue(20))
            record.Weight = CDbl(reader.GetValue(21))
            reader.Close()
            ReadOrderRecord = record
        End Function

        ''' <summary>
        ''' Casts item to OrderRecord, so passing any other type throws InvalidCastException. The
        ''' SQL text comes from agff(65866).
        ''' </summary>
        Public Shared Function InsertOrder(ByVal item As Object) As Boolean
            Dim record As OrderRecord
            Dim sql As String
            Dim parameters() As OleDbParameter
            Dim conn As OleDbConnection
            Dim cmd As OleDbCommand
            Dim hasParameters As Boolean
            record = CType(item, OrderRecord)
            sql = ResourceStrings.agff(65866)
            ' With CommandType.Text, the OleDb provider binds parameters by position, not by name.
            ' The order of this array must match the order of the placeholders in the SQL text.
            ' Slot 0 is a timestamp, and slots 12, 13, 15, 16 and 17 are Decimal; the remaining
            ' slots are VarChar.
            parameters = New OleDbParameter() {New OleDbParameter(ResourceStrings.agff(42268), OleDbType.DBTimeStamp), New OleDbParameter(ResourceStrings.agff(42282), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22068), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22254), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22040), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22026), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(42310), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(42320), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22104), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22114), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22134), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22144), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22166), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(42330), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(22124), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(66284), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(45762), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(66296), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(66310), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(42368), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22178), OleDbType.VarChar)}
            conn = Settings2.Slot12.GetOleDbConnection()
            cmd = New OleDbCommand(sql, conn)
            hasParameters = parameters IsNot Nothing
            If hasParameters Then
                cmd.Parameters.AddRange(parameters)
            End If
            ' Values are assigned after AddRange. This still reaches the command because the
            ' collection holds these same parameter objects. Index n here must match the
            ' placeholder order and column n+1 in ReadOrderRecord.
            parameters(0).Value = record.LastUpdated
            parameters(1).Value = record.Title
            parameters(2).Value = record.Subtitle
            parameters(3).Value = record.Notes
            parameters(4).Value = record.Prefix
            parameters(5).Value = record.Suffix
            parameters(6).Value = record.Header
            parameters(7).Value = record.Footer
            parameters(8).Value = record.Tag
            parameters(9).Value = record.[Alias]
            parameters(10).Value = record.Message
            parameters(11).Value = record.Comment
            parameters(12).Value = record.Scale
            parameters(13).Value = record.Offset
            parameters(14).Value = record.Description
            parameters(15).Value = record.Rate
            parameters(16).Value = record.Limit
            parameters(17).Value = record.Threshold
            parameters(18).Value = record.Caption
            parameters(19).Value = record.Summary
            parameters(20).Value = record.Weight
            ' Returns True when at least one row is affected and False for zero. Provider errors
            ' are not caught, so they propagate to the caller.
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Uses the same 21 parameter names, types and order as InsertOrder; only the SQL text,
        ''' agff(66324), differs. Both arrays must change together if a field is added or moved.
        ''' </summary>
        Public Shared Function UpdateOrder(ByVal item As Object) As Boolean
            Dim record As OrderRecord
            Dim sql As String
            Dim parameters() As OleDbParameter
            Dim conn As OleDbConnection
            Dim cmd As OleDbCommand
            Dim hasParameters As Boolean
            record = CType(item, OrderRecord)
            sql = ResourceStrings.agff(66324)
            parameters = New OleDbParameter() {New OleDbParameter(ResourceStrings.agff(42268), OleDbType.DBTimeStamp), New OleDbParameter(ResourceStrings.agff(42282), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22068), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22254), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22040), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22026), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(42310), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(42320), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22104), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22114), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22134), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22144), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22166), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(42330), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(22124), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(66284), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(45762), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(66296), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(66310), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(42368), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22178), OleDbType.VarChar)}
            conn = Settings2.Slot12.GetOleDbConnection()
            cmd = New OleDbCommand(sql, conn)
            hasParameters = parameters IsNot Nothing
            If hasParameters Then
                cmd.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = record.LastUpdated
            parameters(1).Value = record.Title
            parameters(2).Value = record.Subtitle
            parameters(3).Value = record.Notes
            parameters(4).Value = record.Prefix
            parameters(5).Value = record.Suffix
            parameters(6).Value = record.Header
            parameters(7).Value = record.Footer
            parameters(8).Value = record.Tag
            parameters(9).Value = record.[Alias]
            parameters(10).Value = record.Message
            parameters(11).Value = record.Comment
            parameters(12).Value = record.Scale
            parameters(13).Value = record.Offset
            parameters(14).Value = record.Description
            parameters(15).Value = record.Rate
            parameters(16).Value = record.Limit
            parameters(17).Value = record.Threshold
            parameters(18).Value = record.Caption
            parameters(19).Value = record.Summary
            parameters(20).Value = record.Weight
            ' An update that matches no rows gives a count of 0 and returns False rather than
            ' throwing.
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' The key is spliced between agff(66750) and the shared tail agff(7972). Returns True if
        ''' at least one row was deleted; a key with no matching row returns False.
        ''' </summary>
        Public Shared Function DeleteOrder(ByVal key As Object) As Boolean
            Dim sql As String
            Dim conn As OleDbConnection
            Dim cmd As OleDbCommand
            sql = ResourceStrings.agff(66750) & CStr(key) & ResourceStrings.agff(7972)
            conn = Settings2.Slot12.GetOleDbConnection()
            cmd = New OleDbCommand(sql, conn)
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

    End Class

End Namespace
