' Reads and writes Session rows through OLE DB, taking the connection from the DatabaseConnector
' held in Settings2.Slot12 and building all command text from ResourceStrings entries. The two
' date-range queries build their query text and pass it to FillTable, which loads a DataSet and
' returns the table it names. RecordExists, ReadRecord, DeleteRecord and UpdateRecord splice a
' quote-doubled key between a resource prefix and the shared closing piece. InsertRecord and
' UpdateRecord bind nine Session fields as positional parameters. GenerateUniqueCode combines
' today's date with a counter and asks RecordExists about each candidate until it finds a free
' one.
Imports AppCore
Imports DataAccess9
Imports Localization
Imports Sessions

Namespace App.Data7
    ''' <summary>
    ''' All members are Shared and keep no state between calls, and each call fetches the connection
    ''' again from Settings2.Slot12.
    ''' </summary>
    Friend Class ReportRepository

        ''' <summary>
        ''' Builds the query from five resource pieces, with the start and end picker values
        ''' formatted by the same resource format string, then loads it through FillTable. Both
        ''' arguments must be DateTimePicker controls, or the CType casts throw
        ''' InvalidCastException.
        ''' </summary>
        Public Shared Function QueryByDateRange(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim dataTable As DataTable
            Dim tableName As String
            Dim commandText As String
            Dim connection As OleDb.OleDbConnection

            ' OleDbDataAdapter.Fill opens and closes a closed connection by itself, so this query
            ' path does not depend on the connection's state.
            connection = CType(CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection(), OleDb.OleDbConnection)

            commandText = ResourceStrings.GetString(69954) &
                Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.GetString(4084)) &
                ResourceStrings.GetString(22978) &
                Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.GetString(4084)) &
                ResourceStrings.GetString(20008)

            ' QueryByDateRangeFiltered uses this same resource string, so both queries return
            ' tables with the same name.
            tableName = ResourceStrings.GetString(14320)

            dataTable = FillTable(commandText, tableName, connection)

            Return dataTable
        End Function

        ''' <summary>
        ''' Follows QueryByDateRange but puts the category ahead of the dates. The closing pieces
        ''' and the date format are shared, so only the opening resource strings differ.
        ''' </summary>
        Public Shared Function QueryByDateRangeFiltered(ByVal startPicker As Object, ByVal endPicker As Object, ByVal category As Object) As DataTable
            Dim dataTable As DataTable
            Dim tableName As String
            Dim commandText As String
            Dim connection As OleDb.OleDbConnection

            connection = CType(CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection(), OleDb.OleDbConnection)

            ' Each single quote in category is doubled, so a'b is written as a''b in the command
            ' text.
            commandText = ResourceStrings.GetString(70104) &
                Replace(CStr(category), "'", "''") &
                ResourceStrings.GetString(43054) &
                Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.GetString(4084)) &
                ResourceStrings.GetString(22978) &
                Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.GetString(4084)) &
                ResourceStrings.GetString(20008)

            tableName = ResourceStrings.GetString(14320)

            dataTable = FillTable(commandText, tableName, connection)

            Return dataTable
        End Function

        ''' <summary>
        ''' Fill gives the loaded table the name tableName, which is why the same name reads it back
        ''' out of the DataSet. On any exception a message box shows the full exception text. The
        ''' caller then gets the empty DataTable created before the Try and sees no rows rather than
        ''' an error.
        ''' </summary>
        Public Shared Function FillTable(ByVal commandText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim adapter As OleDb.OleDbDataAdapter
            Dim dataSet As DataSet
            Dim dataTable As DataTable
            Dim sql As String
            Dim command As OleDb.OleDbCommand

            adapter = New OleDb.OleDbDataAdapter()
            dataSet = New DataSet()
            dataTable = New DataTable()
            sql = CStr(commandText)
            command = New OleDb.OleDbCommand(sql, CType(connection, OleDb.OleDbConnection))

            Try
                adapter.SelectCommand = command
                adapter.Fill(dataSet, CStr(tableName))
                dataTable = dataSet.Tables(CStr(tableName))
                Return dataTable
            Catch ex As Exception
                MsgBox(ex.ToString(), MsgBoxStyle.OkOnly, Nothing)
                Return dataTable
            End Try
        End Function

        ''' <summary>
        ''' Returns True when the query yields at least one row and reads no column values. Each
        ''' call runs its own query, and GenerateUniqueCode makes one such call for each candidate
        ''' code.
        ''' </summary>
        Public Shared Function RecordExists(ByVal key As Object) As Boolean
            Dim result As Boolean
            Dim connection As OleDb.OleDbConnection
            Dim commandText As String
            Dim command As OleDb.OleDbCommand
            Dim reader As OleDb.OleDbDataReader
            Dim found As Boolean

            connection = CType(CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection(), OleDb.OleDbConnection)
            ' The closing piece 7972 is shared with ReadRecord, UpdateRecord and DeleteRecord,
            ' which build their key clause the same way.
            commandText = ResourceStrings.GetString(70226) & Replace(CStr(key), "'", "''") & ResourceStrings.GetString(7972)
            command = New OleDb.OleDbCommand(commandText, connection)
            ' Unlike Fill, ExecuteReader does not open the connection, so it must already be open
            ' here.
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
        ''' Always returns a Session. When no row matches, it returns the new default one, so
        ''' without RecordExists a caller cannot tell a missing key from a record holding default
        ''' values.
        ''' </summary>
        Public Shared Function ReadRecord(ByVal key As Object) As Global.Sessions.Session
            Dim result As Global.Sessions.Session
            Dim session As Global.Sessions.Session
            Dim connection As OleDb.OleDbConnection
            Dim commandText As String
            Dim command As OleDb.OleDbCommand
            Dim reader As OleDb.OleDbDataReader
            Dim found As Boolean

            session = New Global.Sessions.Session()
            connection = CType(CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection(), OleDb.OleDbConnection)
            commandText = ResourceStrings.GetString(70296) & Replace(CStr(key), "'", "''") & ResourceStrings.GetString(7972)
            command = New OleDb.OleDbCommand(commandText, connection)
            reader = command.ExecuteReader()
            found = reader.Read()

            If found Then
                ' Columns are read by ordinal 0 through 9, so the column order in the query text
                ' must match these assignments. A DBNull in any column makes its conversion throw.
                session.Counter = CLng(reader.GetValue(0))
                session.StartedAt = CDate(reader.GetValue(1))
                session.Prefix = CStr(reader.GetValue(2))
                session.Suffix = CStr(reader.GetValue(3))
                session.Weight = CDbl(reader.GetValue(4))
                session.Scale = CDbl(reader.GetValue(5))
                session.Offset = CDbl(reader.GetValue(6))
                session.Caption = CStr(reader.GetValue(7))
                session.Description = CStr(reader.GetValue(8))
                session.Note = CStr(reader.GetValue(9))
                reader.Close()
                result = session
            Else
                reader.Close()
                result = session
            End If

            Return result
        End Function

        ''' <summary>
        ''' Binds nine Session fields, and Counter is not among them. Returns True when at least one
        ''' row was affected. Exceptions from ExecuteNonQuery are not caught and reach the caller.
        ''' </summary>
        Public Shared Function InsertRecord(ByVal record As Object) As Boolean
            Dim commandText As String
            Dim parameters As OleDb.OleDbParameter()
            Dim connection As OleDb.OleDbConnection
            Dim command As OleDb.OleDbCommand
            Dim hasParameters As Boolean
            Dim session As Global.Sessions.Session = CType(record, Global.Sessions.Session)

            commandText = ResourceStrings.GetString(70444)

            ' OleDb binds parameters by position rather than by name, so this order must match the
            ' placeholders in the command text. UpdateRecord repeats the same order.
            parameters = New OleDb.OleDbParameter() {
                New OleDb.OleDbParameter(ResourceStrings.GetString(42268), OleDb.OleDbType.DBTimeStamp),
                New OleDb.OleDbParameter(ResourceStrings.GetString(42282), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(ResourceStrings.GetString(22068), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(ResourceStrings.GetString(42330), OleDb.OleDbType.Decimal),
                New OleDb.OleDbParameter(ResourceStrings.GetString(45762), OleDb.OleDbType.Decimal),
                New OleDb.OleDbParameter(ResourceStrings.GetString(66296), OleDb.OleDbType.Decimal),
                New OleDb.OleDbParameter(ResourceStrings.GetString(66310), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(ResourceStrings.GetString(22254), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(ResourceStrings.GetString(42368), OleDb.OleDbType.VarChar)}

            connection = CType(CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection(), OleDb.OleDbConnection)
            command = New OleDb.OleDbCommand(commandText, connection)

            hasParameters = parameters IsNot Nothing
            If hasParameters Then
                command.Parameters.AddRange(parameters)
            End If

            ' The values are set after AddRange, but the collection holds these same parameter
            ' objects, so the assignments still reach the command.
            parameters(0).Value = session.StartedAt
            parameters(1).Value = session.Prefix
            parameters(2).Value = session.Suffix
            parameters(3).Value = session.Weight
            parameters(4).Value = session.Scale
            parameters(5).Value = session.Offset
            parameters(6).Value = session.Caption
            parameters(7).Value = session.Description
            parameters(8).Value = session.Note

            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' The row to change is chosen by session.Prefix, spliced quote-doubled into the command
        ''' text, while Prefix is also sent as the second parameter. If no row has that Prefix, zero
        ''' rows change and the result is False.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal record As Object) As Boolean
            Dim commandText As String
            Dim parameters As OleDb.OleDbParameter()
            Dim connection As OleDb.OleDbConnection
            Dim command As OleDb.OleDbCommand
            Dim hasParameters As Boolean
            Dim session As Global.Sessions.Session = CType(record, Global.Sessions.Session)

            commandText = ResourceStrings.GetString(70674) & Replace(CStr(session.Prefix), "'", "''") & ResourceStrings.GetString(7972)

            parameters = New OleDb.OleDbParameter() {
                New OleDb.OleDbParameter(ResourceStrings.GetString(42268), OleDb.OleDbType.DBTimeStamp),
                New OleDb.OleDbParameter(ResourceStrings.GetString(42282), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(ResourceStrings.GetString(22068), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(ResourceStrings.GetString(42330), OleDb.OleDbType.Decimal),
                New OleDb.OleDbParameter(ResourceStrings.GetString(45762), OleDb.OleDbType.Decimal),
                New OleDb.OleDbParameter(ResourceStrings.GetString(66296), OleDb.OleDbType.Decimal),
                New OleDb.OleDbParameter(ResourceStrings.GetString(66310), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(ResourceStrings.GetString(22254), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(ResourceStrings.GetString(42368), OleDb.OleDbType.VarChar)}

            connection = CType(CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection(), OleDb.OleDbConnection)
            command = New OleDb.OleDbCommand(commandText, connection)

            hasParameters = parameters IsNot Nothing
            If hasParameters Then
                command.Parameters.AddRange(parameters)
            End If

            parameters(0).Value = session.StartedAt
            parameters(1).Value = session.Prefix
            parameters(2).Value = session.Suffix
            parameters(3).Value = session.Weight
            parameters(4).Value = session.Scale
            parameters(5).Value = session.Offset
            parameters(6).Value = session.Caption
            parameters(7).Value = session.Description
            parameters(8).Value = session.Note

            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Returns True when at least one row was removed. A key that matches nothing gives False,
        ''' and errors from ExecuteNonQuery are not caught here.
        ''' </summary>
        Public Shared Function DeleteRecord(ByVal key As Object) As Boolean
            Dim commandText As String
            Dim connection As OleDb.OleDbConnection
            Dim command As OleDb.OleDbCommand

            commandText = ResourceStrings.GetString(70916) & Replace(CStr(key), "'", "''") & ResourceStrings.GetString(7972)
            connection = CType(CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection(), OleDb.OleDbConnection)
            command = New OleDb.OleDbCommand(commandText, connection)

            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Tries counters 1 through 999 after a date-based base code and returns the first code
        ''' that RecordExists reports as free. For example, if counters 1 and 2 are taken, the
        ''' result ends in 3 as formatted by resource 43782. When all 999 are taken, it returns an
        ''' empty string.
        ''' </summary>
        Public Shared Function GenerateUniqueCode() As String
            Dim result As String
            Dim baseCode As String = ""
            Dim i As Integer
            Dim available As Boolean

            ' Year, month and day are all read from a single reading of Now.
            Dim today As Date = Now
            ' Each date part is formatted on its own and appended after the resource prefix,
            ' giving the same base code for every call made on the same day.
            baseCode = ResourceStrings.GetString(70980) &
                today.Year.ToString() &
                Format(today.Month, ResourceStrings.GetString(43774)) &
                Format(today.Day, ResourceStrings.GetString(43774))

            i = 1
            Do
                ' The candidate is built the same way here and on the return line, so the code
                ' that was checked is the code that is returned.
                available = Not RecordExists(baseCode & Format(i, ResourceStrings.GetString(43782)))
                If available Then
                    result = baseCode & Format(i, ResourceStrings.GetString(43782))
                    Return result
                End If

                i = i + 1
            Loop While i <= 999

            ' Reached only after i passes 999 with no free code.
            result = ""
            Return result
        End Function

    End Class
End Namespace
