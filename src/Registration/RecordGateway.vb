' Static MySQL data-access routines for registration records. Each SQL text is built from
' localized resource fragments fetched by index. Caller values are either escaped with
' MySqlHelper.EscapeString or date-formatted and spliced into the text, or bound as MySqlParameter
' values. Some methods take their connection from AppCore.Settings2.Slot11 and others take one
' from the caller; those that call ExecuteReader or ExecuteNonQuery never open it, so it must
' already be open. The reflection-based methods walk RegistrationRecord.fci, fcj and fck in step
' by index, and FillTable turns any query failure into an empty table.
Imports MySql.Data.MySqlClient

Namespace Registration
    Friend Class RecordGateway

        ''' <summary>
        ''' Both arguments are cast to DateTimePicker, so any other type throws
        ''' InvalidCastException. Each Value is formatted with the shared format string 4084 and
        ''' placed between resource fragments. The text runs on the Slot11 connection through
        ''' FillTable, so on failure this returns an empty table rather than throwing.
        ''' </summary>
        Public Shared Function QueryByDateRange(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim table As DataTable
            Dim tableName As String
            Dim sql As String
            Dim conn As MySqlConnection
            conn = AppCore.Settings2.Slot11.GetMySqlConnection()
            ' The dates go in as formatted text, not parameters, so the format string must produce
            ' text the server parses as a date.
            sql = Localization.ResourceStrings.agff(15832) & Format(DirectCast(startPicker, DateTimePicker).Value, Localization.ResourceStrings.agff(4084)) & Localization.ResourceStrings.agff(14302) & Format(DirectCast(endPicker, DateTimePicker).Value, Localization.ResourceStrings.agff(4084)) & Localization.ResourceStrings.agff(7972)
            tableName = Localization.ResourceStrings.agff(14320)
            table = FillTable(sql, tableName, conn)
            Return table
        End Function

        ''' <summary>
        ''' Wraps the text in a command on the given connection, fills a new DataSet under tableName
        ''' and returns that named table. The cast of connection happens before the Try, so a wrong
        ''' type still throws to the caller. Errors inside the Try are swallowed and the empty table
        ''' below is returned, so a failed query looks the same as one that matched no rows.
        ''' </summary>
        Public Shared Function FillTable(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim adapter As MySqlDataAdapter
            Dim ds As DataSet
            Dim table As DataTable
            Dim sql As String
            Dim cmd As MySqlCommand
            adapter = New MySqlDataAdapter
            ds = New DataSet
            ' This empty table is the fallback returned from the Catch block.
            table = New DataTable
            sql = CStr(sqlText)
            cmd = New MySqlCommand(sql, DirectCast(connection, MySqlConnection))
            Try
                adapter.SelectCommand = cmd
                adapter.Fill(ds, CStr(tableName))
                ' Fill creates the table under the name passed to it, so the same name finds it
                ' again here.
                table = ds.Tables(CStr(tableName))
                Return table
            Catch ex As Exception
                Return table
            End Try
        End Function

        ''' <summary>
        ''' Returns True when the query yields at least one row; only the first row is read. The
        ''' reader is closed on both branches before returning, because a MySQL connection can carry
        ''' only one open reader and Slot11's connection is reused by the other methods.
        ''' </summary>
        Public Shared Function RecordExists(ByVal key As Object) As Boolean
            Dim exists As Boolean
            Dim conn As MySqlConnection
            Dim sql As String
            Dim cmd As MySqlCommand
            Dim reader As MySqlDataReader
            conn = AppCore.Settings2.Slot11.GetMySqlConnection()
            ' The key is converted with CStr and escaped before being spliced between the leading
            ' fragment and the shared closing fragment 7972.
            sql = Localization.ResourceStrings.agff(15956) & MySqlHelper.EscapeString(CStr(key)) & Localization.ResourceStrings.agff(7972)
            cmd = New MySqlCommand(sql, conn)
            reader = cmd.ExecuteReader
            If reader.Read Then
                reader.Close()
                exists = True
            Else
                reader.Close()
                exists = False
            End If
            Return exists
        End Function

        ''' <summary>
        ''' Maps the first row by column position. Column 0 goes to XuHao as Integer, column 1 to
        ''' TianJiaRiQi as Date, and columns 2 to 4 to ShouJiHao, YanZhengMa and ShiBieMa as
        ''' strings. The query's column order must match this order. A DBNull in any of these
        ''' columns makes its CInt, CDate or CStr conversion throw.
        ''' </summary>
        Public Shared Function LoadRecord(ByVal key As Object) As au.RegistrationRecord
            Dim result As au.RegistrationRecord
            Dim record As au.RegistrationRecord
            Dim conn As MySqlConnection
            Dim sql As String
            Dim cmd As MySqlCommand
            Dim reader As MySqlDataReader
            record = New au.RegistrationRecord
            conn = AppCore.Settings2.Slot11.GetMySqlConnection()
            sql = Localization.ResourceStrings.agff(16030) & MySqlHelper.EscapeString(CStr(key)) & Localization.ResourceStrings.agff(7972)
            cmd = New MySqlCommand(sql, conn)
            reader = cmd.ExecuteReader
            If reader.Read Then
                record.XuHao = CInt(reader.GetValue(0))
                record.TianJiaRiQi = CDate(reader.GetValue(1))
                record.ShouJiHao = CStr(reader.GetValue(2))
                record.YanZhengMa = CStr(reader.GetValue(3))
                record.ShiBieMa = CStr(reader.GetValue(4))
                reader.Close()
                result = record
            Else
                reader.Close()
                result = record
            End If
            Return result
        End Function

        ''' <summary>
        ''' Binds four parameters in a fixed order: one DateTime, then three VarChar. They take
        ''' TianJiaRiQi, ShouJiHao, YanZhengMa and ShiBieMa from the record, and XuHao is not bound.
        ''' The parameter names come from resources and must match the placeholders in fragment
        ''' 16138. Returns True when ExecuteNonQuery reports at least one affected row.
        ''' </summary>
        Public Shared Function InsertRecord(ByVal record As Object) As Boolean
            Dim sql As String
            Dim params As MySqlParameter()
            Dim conn As MySqlConnection
            Dim cmd As MySqlCommand
            sql = Localization.ResourceStrings.agff(16138)
            params = New MySqlParameter() {New MySqlParameter(Localization.ResourceStrings.agff(16278), MySqlDbType.DateTime), New MySqlParameter(Localization.ResourceStrings.agff(16292), MySqlDbType.VarChar), New MySqlParameter(Localization.ResourceStrings.agff(16304), MySqlDbType.VarChar), New MySqlParameter(Localization.ResourceStrings.agff(16316), MySqlDbType.VarChar)}
            conn = AppCore.Settings2.Slot11.GetMySqlConnection()
            cmd = New MySqlCommand(sql, conn)
            If params IsNot Nothing Then
                cmd.Parameters.AddRange(params)
            End If
            ' Values are set after AddRange, which works because the command holds these same
            ' parameter objects; a record of another type makes DirectCast throw here.
            params(0).Value = DirectCast(record, au.RegistrationRecord).TianJiaRiQi
            params(1).Value = DirectCast(record, au.RegistrationRecord).ShouJiHao
            params(2).Value = DirectCast(record, au.RegistrationRecord).YanZhengMa
            params(3).Value = DirectCast(record, au.RegistrationRecord).ShiBieMa
            If cmd.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Uses the same four parameter names, types and record fields as InsertRecord, but with
        ''' the SQL text 16328. No key is bound, so which rows change is decided entirely by that
        ''' text. Returns True when any row is reported affected.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal record As Object) As Boolean
            Dim sql As String
            Dim params As MySqlParameter()
            Dim conn As MySqlConnection
            Dim cmd As MySqlCommand
            sql = Localization.ResourceStrings.agff(16328)
            params = New MySqlParameter() {New MySqlParameter(Localization.ResourceStrings.agff(16278), MySqlDbType.DateTime), New MySqlParameter(Localization.ResourceStrings.agff(16292), MySqlDbType.VarChar), New MySqlParameter(Localization.ResourceStrings.agff(16304), MySqlDbType.VarChar), New MySqlParameter(Localization.ResourceStrings.agff(16316), MySqlDbType.VarChar)}
            conn = AppCore.Settings2.Slot11.GetMySqlConnection()
            cmd = New MySqlCommand(sql, conn)
            If params IsNot Nothing Then
                cmd.Parameters.AddRange(params)
            End If
            params(0).Value = DirectCast(record, au.RegistrationRecord).TianJiaRiQi
            params(1).Value = DirectCast(record, au.RegistrationRecord).ShouJiHao
            params(2).Value = DirectCast(record, au.RegistrationRecord).YanZhengMa
            params(3).Value = DirectCast(record, au.RegistrationRecord).ShiBieMa
            If cmd.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Splices the escaped key between fragment 16476 and the closing fragment and executes it
        ''' on the Slot11 connection. Returns True when any row is affected.
        ''' </summary>
        Public Shared Function DeleteRecord(ByVal key As Object) As Boolean
            Dim sql As String
            Dim conn As MySqlConnection
            Dim cmd As MySqlCommand
            sql = Localization.ResourceStrings.agff(16476) & MySqlHelper.EscapeString(CStr(key)) & Localization.ResourceStrings.agff(7972)
            conn = AppCore.Settings2.Slot11.GetMySqlConnection()
            cmd = New MySqlCommand(sql, conn)
            If cmd.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Reads column 0 of the first row with GetInt32 and widens it to Long. It returns 0 when
        ''' there is no row or when any exception is raised, so a real 0 and a failure cannot be
        ''' told apart. This query closes with fragment 16648 instead of the usual 7972.
        ''' </summary>
        Public Shared Function GetFirstSequence(ByVal key As Object, ByVal connection As Object) As Long
            Dim reader As MySqlDataReader
            Dim value As Long = 0
            Try
                Dim sql As String = Localization.ResourceStrings.agff(16544) & MySqlHelper.EscapeString(CStr(key)) & Localization.ResourceStrings.agff(16648)
                Dim cmd As New MySqlCommand(sql, DirectCast(connection, MySqlConnection))
                reader = cmd.ExecuteReader
                If reader.Read Then
                    value = reader.GetInt32(0)
                    reader.Close()
                    Return value
                End If
                reader.Close()
                Return value
            Catch ex As Exception
                ' The reader is still Nothing if the failure came before ExecuteReader returned;
                ' the inner Try swallows the resulting NullReferenceException from Close.
                Try
                    reader.Close()
                Catch ex2 As Exception
                End Try
                Return value
            End Try
        End Function

        ''' <summary>
        ''' Same read-first-Int32-or-0 pattern as GetFirstSequence, with the same error handling,
        ''' but the query starts with fragment 16656.
        ''' </summary>
        Public Shared Function GetFirstSequenceByKey(ByVal key As Object, ByVal connection As Object) As Long
            Dim reader As MySqlDataReader
            Dim value As Long = 0
            Try
                Dim sql As String = Localization.ResourceStrings.agff(16656) & MySqlHelper.EscapeString(CStr(key)) & Localization.ResourceStrings.agff(16648)
                Dim cmd As New MySqlCommand(sql, DirectCast(connection, MySqlConnection))
                reader = cmd.ExecuteReader
                If reader.Read Then
                    value = reader.GetInt32(0)
                    reader.Close()
                    Return value
                End If
                reader.Close()
                Return value
            Catch ex As Exception
                Try
                    reader.Close()
                Catch ex2 As Exception
                End Try
                Return value
            End Try
        End Function

        ''' <summary>
        ''' The first argument is never read. The escaped key and sinceDate, formatted with the
        ''' shared format 4084, are spliced between fragments 16760, 16866 and 16890. Column 0 of
        ''' the first row is returned as Long, or 0 when there is no row or on any error.
        ''' </summary>
        Public Shared Function GetCountSinceDate(ByVal unused As Object, ByVal key As Object, ByVal sinceDate As DateTime, ByVal connection As Object) As Long
            Dim reader As MySqlDataReader
            Dim count As Long = 0
            Try
                Dim sql As String = Localization.ResourceStrings.agff(16760) & MySqlHelper.EscapeString(CStr(key)) & Localization.ResourceStrings.agff(16866) & Localization.ResourceStrings.agff(16890) & Format(sinceDate, Localization.ResourceStrings.agff(4084)) & Localization.ResourceStrings.agff(7972)
                Dim cmd As New MySqlCommand(sql, DirectCast(connection, MySqlConnection))
                reader = cmd.ExecuteReader
                If reader.Read Then
                    count = reader.GetInt32(0)
                    reader.Close()
                    Return count
                End If
                reader.Close()
                Return count
            Catch ex As Exception
                Try
                    reader.Close()
                Catch ex2 As Exception
                End Try
                Return count
            End Try
        End Function

        ''' <summary>
        ''' Builds an explicit column list from fci starting at index 1, so fci(0) is left out. The
        ''' list goes between fragment 15012 and fragment 16920, followed by the two formatted
        ''' picker dates. The query runs through FillTable on the caller's connection, unlike
        ''' QueryByDateRange, which uses the Slot11 connection.
        ''' </summary>
        Public Shared Function QueryWithCriteria(ByVal startPicker As Object, ByVal endPicker As Object, ByVal connection As Object) As DataTable
            Dim table As DataTable
            Dim tableName As String = ""
            Dim sql As String = ""
            Dim columns As String = ""
            Dim lastIndex As Integer = au.RegistrationRecord.fci.Length - 1
            ' With fci of length 4, lastIndex is 3 and i runs 1, 2, 3. The separator 15006 is
            ' appended after entries 1 and 2 only. If fci has a single entry, the loop does not
            ' run and the column list stays empty.
            For i As Integer = 1 To lastIndex
                If i <> lastIndex Then
                    columns = columns & CStr(au.RegistrationRecord.fci(i)) & Localization.ResourceStrings.agff(15006)
                Else
                    columns = columns & CStr(au.RegistrationRecord.fci(i))
                End If
            Next
            sql = Localization.ResourceStrings.agff(15012) & columns & Localization.ResourceStrings.agff(16920) & Format(DirectCast(startPicker, DateTimePicker).Value, Localization.ResourceStrings.agff(4084)) & Localization.ResourceStrings.agff(14302) & Format(DirectCast(endPicker, DateTimePicker).Value, Localization.ResourceStrings.agff(4084)) & Localization.ResourceStrings.agff(7972)
            tableName = Localization.ResourceStrings.agff(14320)
            table = FillTable(sql, tableName, connection)
            Return table
        End Function

        ''' <summary>
        ''' Only runs a query through ExecuteReader and reports whether it returned a row. Phone,
        ''' code and identifier are escaped, and addDate is formatted with the shared format. All
        ''' four are spliced between fragments 16994, 17070, 17096 and 17122.
        ''' </summary>
        Public Shared Function SaveRecord(ByVal phone As Object, ByVal code As Object, ByVal identifier As Object, ByVal addDate As DateTime, ByVal connection As Object) As Boolean
            Dim found As Boolean
            Dim sql As String
            Dim cmd As MySqlCommand
            Dim reader As MySqlDataReader
            sql = Localization.ResourceStrings.agff(16994) & MySqlHelper.EscapeString(CStr(phone)) & Localization.ResourceStrings.agff(17070) & MySqlHelper.EscapeString(CStr(code)) & Localization.ResourceStrings.agff(17096) & MySqlHelper.EscapeString(CStr(identifier)) & Localization.ResourceStrings.agff(17122) & Format(addDate, Localization.ResourceStrings.agff(4084)) & Localization.ResourceStrings.agff(7972)
            cmd = New MySqlCommand(sql, DirectCast(connection, MySqlConnection))
            reader = cmd.ExecuteReader
            If reader.Read Then
                reader.Close()
                found = True
            Else
                reader.Close()
                found = False
            End If
            Return found
        End Function

        ''' <summary>
        ''' Starts with the same fragments as SaveRecord but has no date clause. Returns True when
        ''' any row matches the escaped phone, code and identifier.
        ''' </summary>
        Public Shared Function CheckDuplicate(ByVal phone As Object, ByVal code As Object, ByVal identifier As Object, ByVal connection As Object) As Boolean
            Dim found As Boolean
            Dim sql As String
            Dim cmd As MySqlCommand
            Dim reader As MySqlDataReader
            sql = Localization.ResourceStrings.agff(16994) & MySqlHelper.EscapeString(CStr(phone)) & Localization.ResourceStrings.agff(17070) & MySqlHelper.EscapeString(CStr(code)) & Localization.ResourceStrings.agff(17096) & MySqlHelper.EscapeString(CStr(identifier)) & Localization.ResourceStrings.agff(7972)
            cmd = New MySqlCommand(sql, DirectCast(connection, MySqlConnection))
            reader = cmd.ExecuteReader
            If reader.Read Then
                reader.Close()
                found = True
            Else
                reader.Close()
                found = False
            End If
            Return found
        End Function

        ''' <summary>
        ''' Unlike the insert and update builders, this loop starts at 0, so reader column j lines
        ''' up with fci(j). That value is written to the property named fcj(j) by reflection. fcj
        ''' must be at least as long as fci, and each name must be a property of RegistrationRecord;
        ''' otherwise GetProperty returns Nothing and SetValue throws.
        ''' </summary>
        Public Shared Function ReadObjectFromReader(ByVal key As Object, ByVal connection As Object) As au.RegistrationRecord
            Dim result As au.RegistrationRecord
            Dim record As New au.RegistrationRecord
            Dim recordType As Type = GetType(au.RegistrationRecord)
            Dim columns As String = ""
            Dim lastIndex As Integer = au.RegistrationRecord.fci.Length - 1
            Dim sql As String
            Dim cmd As MySqlCommand
            Dim reader As MySqlDataReader
            For i As Integer = 0 To lastIndex
                If i <> lastIndex Then
                    columns = columns & CStr(au.RegistrationRecord.fci(i)) & Localization.ResourceStrings.agff(15006)
                Else
                    columns = columns & CStr(au.RegistrationRecord.fci(i))
                End If
            Next
            sql = Localization.ResourceStrings.agff(15012) & columns & Localization.ResourceStrings.agff(17150) & MySqlHelper.EscapeString(CStr(key)) & Localization.ResourceStrings.agff(7972)
            cmd = New MySqlCommand(sql, DirectCast(connection, MySqlConnection))
            reader = cmd.ExecuteReader
            If reader.Read Then
                For j As Integer = 0 To lastIndex
                    ' The raw reader value is assigned without conversion, so a DBNull or a value
                    ' whose type differs from the property makes SetValue throw.
                    recordType.GetProperty(CStr(au.RegistrationRecord.fcj(j))).SetValue(record, reader.GetValue(j), Nothing)
                Next
                reader.Close()
                result = record
            Else
                reader.Close()
                ' No row yields a default-constructed record, not Nothing.
                result = record
            End If
            Return result
        End Function

        ''' <summary>
        ''' Index 0 is skipped for columns, placeholders and parameters alike. Each placeholder is
        ''' fragment 15206 followed by the column name, and each parameter gets that same name. For
        ''' example, fci of length 5 gives lastIndex 4, and params(0..3) carry columns 1..4. The
        ''' type tag fck(j) selects DateTime, VarChar, Int32, Decimal or MediumBlob.
        ''' </summary>
        Public Shared Function InsertObject(ByVal record As Object, ByVal connection As Object) As Boolean
            Dim columns As String = ""
            Dim values As String = ""
            Dim lastIndex As Integer = au.RegistrationRecord.fci.Length - 1
            Dim sql As String
            Dim cmd As MySqlCommand
            Dim recordType As Type
            For i As Integer = 1 To lastIndex
                If i <> lastIndex Then
                    columns = columns & CStr(au.RegistrationRecord.fci(i)) & Localization.ResourceStrings.agff(15006)
                    values = values & Localization.ResourceStrings.agff(15206) & CStr(au.RegistrationRecord.fci(i)) & Localization.ResourceStrings.agff(15006)
                Else
                    columns = columns & CStr(au.RegistrationRecord.fci(i))
                    values = values & Localization.ResourceStrings.agff(15206) & CStr(au.RegistrationRecord.fci(i))
                End If
            Next
            sql = Localization.ResourceStrings.agff(17212) & columns & Localization.ResourceStrings.agff(15250) & values & Localization.ResourceStrings.agff(15272)
            ' The VB upper bound lastIndex - 1 gives exactly lastIndex slots, one per column from
            ' 1 to lastIndex.
            Dim params(lastIndex - 1) As MySqlParameter
            For j As Integer = 1 To lastIndex
                ' A tag matching none of the five resource strings leaves that slot Nothing, so
                ' every fck entry from 1 to lastIndex must be one of them.
                If CStr(au.RegistrationRecord.fck(j)) = Localization.ResourceStrings.agff(15278) Then
                    params(j - 1) = New MySqlParameter(Localization.ResourceStrings.agff(15206) & CStr(au.RegistrationRecord.fci(j)), MySqlDbType.DateTime)
                ElseIf CStr(au.RegistrationRecord.fck(j)) = Localization.ResourceStrings.agff(14048) Then
                    params(j - 1) = New MySqlParameter(Localization.ResourceStrings.agff(15206) & CStr(au.RegistrationRecord.fci(j)), MySqlDbType.VarChar)
                ElseIf CStr(au.RegistrationRecord.fck(j)) = Localization.ResourceStrings.agff(15286) Then
                    params(j - 1) = New MySqlParameter(Localization.ResourceStrings.agff(15206) & CStr(au.RegistrationRecord.fci(j)), MySqlDbType.Int32)
                ElseIf CStr(au.RegistrationRecord.fck(j)) = Localization.ResourceStrings.agff(15296) Then
                    params(j - 1) = New MySqlParameter(Localization.ResourceStrings.agff(15206) & CStr(au.RegistrationRecord.fci(j)), MySqlDbType.Decimal)
                ElseIf CStr(au.RegistrationRecord.fck(j)) = Localization.ResourceStrings.agff(15306) Then
                    params(j - 1) = New MySqlParameter(Localization.ResourceStrings.agff(15206) & CStr(au.RegistrationRecord.fci(j)), MySqlDbType.MediumBlob)
                End If
            Next
            cmd = New MySqlCommand(sql, DirectCast(connection, MySqlConnection))
            If params IsNot Nothing Then
                cmd.Parameters.AddRange(params)
            End If
            recordType = GetType(au.RegistrationRecord)
            ' Parameter k-1 takes the value of the property named fcj(k), pairing it with column
            ' fci(k); fci, fcj and fck must therefore stay aligned index by index.
            For k As Integer = 1 To lastIndex
                params(k - 1).Value = recordType.GetProperty(CStr(au.RegistrationRecord.fcj(k))).GetValue(record, Nothing)
            Next
            If cmd.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Builds one assignment per column from index 1: the column name, fragment 15314, then the
        ''' column name again. The parameters are named with prefix 15206 plus the column, so the
        ''' placeholders that fragment 15314 produces must resolve to those names. The escaped key
        ''' is spliced after fragment 17312. Returns True when any row is reported affected.
        ''' </summary>
        Public Shared Function UpdateObject(ByVal record As Object, ByVal key As Object, ByVal connection As Object) As Boolean
            Dim assignments As String = ""
            Dim lastIndex As Integer = au.RegistrationRecord.fci.Length - 1
            Dim sql As String
            Dim cmd As MySqlCommand
            Dim recordType As Type
            For i As Integer = 1 To lastIndex
                If i <> lastIndex Then
                    assignments = assignments & CStr(au.RegistrationRecord.fci(i)) & Localization.ResourceStrings.agff(15314) & CStr(au.RegistrationRecord.fci(i)) & Localization.ResourceStrings.agff(15006)
                Else
                    assignments = assignments & CStr(au.RegistrationRecord.fci(i)) & Localization.ResourceStrings.agff(15314) & CStr(au.RegistrationRecord.fci(i))
                End If
            Next
            sql = Localization.ResourceStrings.agff(17260) & assignments & Localization.ResourceStrings.agff(17312) & MySqlHelper.EscapeString(CStr(key)) & Localization.ResourceStrings.agff(7972)
            ' Sized and typed exactly as in InsertObject, with one slot for each column from 1 to
            ' lastIndex.
            Dim params(lastIndex - 1) As MySqlParameter
            For j As Integer = 1 To lastIndex
                If CStr(au.RegistrationRecord.fck(j)) = Localization.ResourceStrings.agff(15278) Then
                    params(j - 1) = New MySqlParameter(Localization.ResourceStrings.agff(15206) & CStr(au.RegistrationRecord.fci(j)), MySqlDbType.DateTime)
                ElseIf CStr(au.RegistrationRecord.fck(j)) = Localization.ResourceStrings.agff(14048) Then
                    params(j - 1) = New MySqlParameter(Localization.ResourceStrings.agff(15206) & CStr(au.RegistrationRecord.fci(j)), MySqlDbType.VarChar)
                ElseIf CStr(au.RegistrationRecord.fck(j)) = Localization.ResourceStrings.agff(15286) Then
                    params(j - 1) = New MySqlParameter(Localization.ResourceStrings.agff(15206) & CStr(au.RegistrationRecord.fci(j)), MySqlDbType.Int32)
                ElseIf CStr(au.RegistrationRecord.fck(j)) = Localization.ResourceStrings.agff(15296) Then
                    params(j - 1) = New MySqlParameter(Localization.ResourceStrings.agff(15206) & CStr(au.RegistrationRecord.fci(j)), MySqlDbType.Decimal)
                ElseIf CStr(au.RegistrationRecord.fck(j)) = Localization.ResourceStrings.agff(15306) Then
                    params(j - 1) = New MySqlParameter(Localization.ResourceStrings.agff(15206) & CStr(au.RegistrationRecord.fci(j)), MySqlDbType.MediumBlob)
                End If
            Next
            cmd = New MySqlCommand(sql, DirectCast(connection, MySqlConnection))
            If params IsNot Nothing Then
                cmd.Parameters.AddRange(params)
            End If
            recordType = GetType(au.RegistrationRecord)
            ' Values are copied from the record's properties by reflection in the same order the
            ' assignments were written.
            For k As Integer = 1 To lastIndex
                params(k - 1).Value = recordType.GetProperty(CStr(au.RegistrationRecord.fcj(k))).GetValue(record, Nothing)
            Next
            If cmd.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Splices the escaped key between fragment 17342 and the closing fragment and executes it
        ''' on the caller's connection. Returns True when any row is affected.
        ''' </summary>
        Public Shared Function RunCommand(ByVal key As Object, ByVal connection As Object) As Boolean
            Dim sql As String
            Dim cmd As MySqlCommand
            sql = Localization.ResourceStrings.agff(17342) & MySqlHelper.EscapeString(CStr(key)) & Localization.ResourceStrings.agff(7972)
            cmd = New MySqlCommand(sql, DirectCast(connection, MySqlConnection))
            If cmd.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

    End Class
End Namespace
