Namespace App.Data2
''' <summary>
''' Stateless helpers: each shared method gets its connection from AppCore.Settings2.Slot12, builds
''' its command text from ResourceStrings.agff fragments, runs one command and returns plain values,
''' a DataTable or a SessionState, with nothing kept between calls.
''' </summary>
Friend Class DataAccess12


    ''' <summary>
    ''' 将查询结果的第一列读入数组，有记录时返回True
    ''' </summary>
    Public Shared Function ReadStringColumn(ByRef values() As String) As Boolean

        Dim sql As String
        Dim connection As OleDb.OleDbConnection
        Dim command As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim index As Long
        Dim hasRows As Boolean


        ' ExecuteReader needs an open connection, so this relies on GetOleDbConnection returning
        ' one that is already open.
        connection = AppCore.Settings2.Slot12.GetOleDbConnection

        sql = Localization.ResourceStrings.agff(22770)

        command = New OleDb.OleDbCommand(sql, connection)


        ' Starts at -1 so the first row raises it to 0, the first array slot.
        index = -1

        reader = command.ExecuteReader

        hasRows = reader.HasRows
        ' With no rows the reader is closed and values is left exactly as the caller passed it, so
        ' a False result means the array holds nothing new.
        If Not hasRows Then
            reader.Close()
            ReadStringColumn = False
            Exit Function
        End If

        Try
        ' Each row grows the array by one slot and keeps earlier entries: three rows give index 0,
        ' 1, 2 and an array of length 3.
        Do While reader.Read()
            index = index + 1

            ReDim Preserve values(index)
            ' Only column 0 is read. CStr of a DBNull value raises InvalidCastException, so this
            ' column is expected to hold no nulls.
            values(index) = CStr(reader.GetValue(0))

        Loop
        Finally
            ' The Finally closes the reader even when a conversion inside the loop throws.
            reader.Close()
        End Try

        ' Reached only after at least one row was read, so values has at least one element.
        ReadStringColumn = True
    End Function


    ''' <summary>
    ''' Both arguments must be DateTimePicker controls, because the casts below throw
    ''' InvalidCastException for anything else. The result comes from FillDataTable, so a failing
    ''' query yields an empty table rather than an exception.
    ''' </summary>
    Public Shared Function QueryByDateRange(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
        Dim tableName, sql As String
        Dim connection As OleDb.OleDbConnection
        connection = AppCore.Settings2.Slot12.GetOleDbConnection
        tableName = Localization.ResourceStrings.agff(14320)

        ' Splices both picker values between three fixed SQL fragments. Both use the same format
        ' string, agff(4084), so the start and end dates appear in the same text form.
        sql = Localization.ResourceStrings.agff(22818) & Format(CType(startPicker, DateTimePicker).Value, Localization.ResourceStrings.agff(4084)) & Localization.ResourceStrings.agff(22978) & Format(CType(endPicker, DateTimePicker).Value, Localization.ResourceStrings.agff(4084)) & Localization.ResourceStrings.agff(20008)
        QueryByDateRange = FillDataTable(sql, tableName, connection)

    End Function


    ''' <summary>
    ''' 所有的销售退货单
    ''' </summary>
    Public Shared Function LoadTable() As DataTable
        Dim sql As String
        Dim tableName As String

        Dim connection As OleDb.OleDbConnection
        connection = AppCore.Settings2.Slot12.GetOleDbConnection


        ' Same table name as QueryByDateRange and QueryTable, so callers find the result under one
        ' name whichever loader they use.
        tableName = Localization.ResourceStrings.agff(14320)

        sql = Localization.ResourceStrings.agff(22996)

        LoadTable = FillDataTable(sql, tableName, connection)

    End Function

    ''' <summary>
    ''' Appends condition to the same base text that LoadTable uses, so condition must be text that
    ''' continues that statement. An empty condition gives the same query as LoadTable.
    ''' </summary>
    Public Shared Function QueryTable(ByVal condition As Object) As DataTable
        Dim sql As String

        Dim connection As OleDb.OleDbConnection
        Dim tableName As String

        connection = AppCore.Settings2.Slot12.GetOleDbConnection


        ' CStr is applied as is and no quote doubling is done, unlike the id-based methods below.
        sql = Localization.ResourceStrings.agff(22996) & CStr(condition)

        tableName = Localization.ResourceStrings.agff(14320)


        QueryTable = FillDataTable(sql, tableName, connection)
    End Function


    ''' <summary>
    ''' 执行查询并返回指定名称的数据表
    ''' </summary>
    Public Shared Function FillDataTable(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable


        ' The DataSet is local, so the returned table still points to it as its DataSet but
        ' nothing else refers to that set after the call.
        Dim adapter As OleDb.OleDbDataAdapter
        Dim command As OleDb.OleDbCommand

        Dim dataSet As DataSet
        Dim table As DataTable
        Dim sql As String


        adapter = New OleDb.OleDbDataAdapter


        dataSet = New DataSet

        ' Created before the Try so the Catch branch has an empty, column-less table to return
        ' instead of Nothing.
        table = New DataTable


        ' The Object argument is turned into a String by implicit late-bound conversion.
        sql = sqlText


        command = New OleDb.OleDbCommand(sql, connection)

        Try

            adapter.SelectCommand = command
            ' DataAdapter.Fill opens a closed connection and closes it again afterwards, so this
            ' method works whether or not the connection is already open.
            adapter.Fill(dataSet, CStr(tableName))

            ' Fill creates the table under the given name, so looking it up by that same name
            ' returns the rows just loaded.
            table = dataSet.Tables(CStr(tableName))

            FillDataTable = table

        Catch objError As Exception

            ' Any exception from the command or the Fill is swallowed. The caller gets the empty
            ' table from above and cannot tell a failed query from one that matched no rows.
            FillDataTable = table

        End Try

    End Function

    ''' <summary>
    ''' True when the query returns at least one row. Only the first Read is checked, so two
    ''' matching rows give the same result as one.
    ''' </summary>
    Public Shared Function CheckRecordExists(ByVal recordId As Object) As Boolean
        Dim sql As String

        Dim connection As OleDb.OleDbConnection
        Dim command As OleDb.OleDbCommand

        Dim reader As OleDb.OleDbDataReader
        Dim found As Boolean

        connection = AppCore.Settings2.Slot12.GetOleDbConnection
        ' Single quotes in the id are doubled so the id can sit inside a quoted SQL literal. For
        ' example ab'c becomes ab''c.
        sql = Localization.ResourceStrings.agff(23116) & Replace(CStr(recordId), "'", "''") & Localization.ResourceStrings.agff(7972)
        command = New OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader
        found = reader.Read()
        If Not found Then
            reader.Close()
            CheckRecordExists = False
            Exit Function
        End If

        reader.Close()
        CheckRecordExists = True

    End Function

    ''' <summary>
    ''' Same existence check as CheckRecordExists, but built on a different leading fragment,
    ''' agff(23182), with the same quote doubling and closing fragment.
    ''' </summary>
    Public Shared Function HasPendingRecord(ByVal recordId As Object) As Boolean
        Dim sql As String

        Dim connection As OleDb.OleDbConnection
        Dim command As OleDb.OleDbCommand

        Dim reader As OleDb.OleDbDataReader
        Dim found As Boolean


        connection = AppCore.Settings2.Slot12.GetOleDbConnection

        sql = Localization.ResourceStrings.agff(23182) & Replace(CStr(recordId), "'", "''") & Localization.ResourceStrings.agff(7972)
        command = New OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader
        found = reader.Read()
        If Not found Then
            reader.Close()
            HasPendingRecord = False
            Exit Function
        End If

        reader.Close()
        HasPendingRecord = True

    End Function

    ''' <summary>
    ''' Reads at most one row into a new SessionState.
    ''' </summary>
    Public Shared Function ReadRecordDetailed(ByVal recordId As Object) As App.Timing.SessionState
        Dim record As App.Timing.SessionState
        Dim connection As OleDb.OleDbConnection
        Dim sql As String
        Dim command As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim found As Boolean

        ' Created first so that when no row matches, the caller still gets an object with every
        ' field left at its default.
        record = New App.Timing.SessionState
        connection = AppCore.Settings2.Slot12.GetOleDbConnection
        sql = Localization.ResourceStrings.agff(23250) & Replace(CStr(recordId), "'", "''") & Localization.ResourceStrings.agff(7972)
        command = New OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader
        Try
        found = reader.Read()
        If found Then
            ' Columns are read by position, 0 to 10, so the query's select list must keep this
            ' order. Any DBNull among them makes the CLng, CStr, CDbl or CDate conversion throw.
            record.ElapsedTicks = CLng(reader.GetValue(0))
            record.Title = CStr(reader.GetValue(1))
            record.Label = CStr(reader.GetValue(2))
            record.Caption = CStr(reader.GetValue(3))
            record.Note = CStr(reader.GetValue(4))
            record.Scale = CDbl(reader.GetValue(5))
            record.StartedAt = CDate(reader.GetValue(6))
            record.UpdatedAt = CDate(reader.GetValue(7))
            record.Delta = CDbl(reader.GetValue(8))
            record.Weight = CDbl(reader.GetValue(9))
            record.Tag = CStr(reader.GetValue(10))
        End If
        Finally
            ' The reader is closed even when a conversion above throws.
            reader.Close()
        End Try
        ReadRecordDetailed = record
    End Function

    ''' <summary>
    ''' Same column mapping and not-found behaviour as ReadRecordDetailed. Only the leading fragment
    ''' of the query, agff(23394), differs.
    ''' </summary>
    Public Shared Function ReadRecordSummary(ByVal recordId As Object) As App.Timing.SessionState
        Dim record As App.Timing.SessionState
        Dim connection As OleDb.OleDbConnection
        Dim sql As String
        Dim command As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim found As Boolean

        record = New App.Timing.SessionState
        connection = AppCore.Settings2.Slot12.GetOleDbConnection
        sql = Localization.ResourceStrings.agff(23394) & Replace(CStr(recordId), "'", "''") & Localization.ResourceStrings.agff(7972)
        command = New OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader
        Try
        found = reader.Read()
        If found Then
            record.ElapsedTicks = CLng(reader.GetValue(0))
            record.Title = CStr(reader.GetValue(1))
            record.Label = CStr(reader.GetValue(2))
            record.Caption = CStr(reader.GetValue(3))
            record.Note = CStr(reader.GetValue(4))
            record.Scale = CDbl(reader.GetValue(5))
            record.StartedAt = CDate(reader.GetValue(6))
            record.UpdatedAt = CDate(reader.GetValue(7))
            record.Delta = CDbl(reader.GetValue(8))
            record.Weight = CDbl(reader.GetValue(9))
            record.Tag = CStr(reader.GetValue(10))
        End If
        Finally
            reader.Close()
        End Try
        ReadRecordSummary = record
    End Function

    ''' <summary>
    ''' Writes ten SessionState fields through parameters. ElapsedTicks is not among them, and
    ''' record must be a SessionState or each CType below throws.
    ''' </summary>
    Public Shared Function InsertRecord(ByVal record As Object) As Boolean
        Dim sql As String
        Dim parameters() As OleDb.OleDbParameter
        Dim connection As OleDb.OleDbConnection
        Dim command As OleDb.OleDbCommand

        sql = Localization.ResourceStrings.agff(23540)
        ' OleDb binds command parameters by position, not by name, so this array's order must
        ' match the placeholder order in the command text.
        parameters = New OleDb.OleDbParameter() {
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23772), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23782), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(16292), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23792), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(22178), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23802), OleDb.OleDbType.DBTimeStamp),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23816), OleDb.OleDbType.DBTimeStamp),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23830), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23844), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(22254), OleDb.OleDbType.VarChar)}
        connection = AppCore.Settings2.Slot12.GetOleDbConnection
        command = New OleDb.OleDbCommand(sql, connection)
        If parameters IsNot Nothing Then
            ' The array and the command share the same parameter objects, so values set after
            ' AddRange still reach the command.
            command.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = CType(record, App.Timing.SessionState).Title
        parameters(1).Value = CType(record, App.Timing.SessionState).Label
        parameters(2).Value = CType(record, App.Timing.SessionState).Caption
        parameters(3).Value = CType(record, App.Timing.SessionState).Note
        parameters(4).Value = CType(record, App.Timing.SessionState).Scale
        parameters(5).Value = CType(record, App.Timing.SessionState).StartedAt
        parameters(6).Value = CType(record, App.Timing.SessionState).UpdatedAt
        parameters(7).Value = CType(record, App.Timing.SessionState).Delta
        parameters(8).Value = CType(record, App.Timing.SessionState).Weight
        parameters(9).Value = CType(record, App.Timing.SessionState).Tag
        ' Returns True when at least one row was affected. Zero rows gives False, and a database
        ' error escapes as an exception.
        If command.ExecuteNonQuery() > 0 Then
            InsertRecord = True
        Else
            InsertRecord = False
        End If
    End Function

    ''' <summary>
    ''' Same ten parameters in the same order as InsertRecord, so the command text must list its
    ''' placeholders in that order too.
    ''' </summary>
    Public Shared Function UpdateRecord(ByVal record As Object, ByVal recordId As Object) As Boolean
        Dim sql As String
        Dim parameters() As OleDb.OleDbParameter
        Dim connection As OleDb.OleDbConnection
        Dim command As OleDb.OleDbCommand

        ' recordId, with its quotes doubled, is spliced between the update fragment and the
        ' closing quote fragment. The field values themselves go through parameters.
        sql = Localization.ResourceStrings.agff(23858) & Replace(CStr(recordId), "'", "''") & Localization.ResourceStrings.agff(7972)
        parameters = New OleDb.OleDbParameter() {
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23772), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23782), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(16292), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23792), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(22178), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23802), OleDb.OleDbType.DBTimeStamp),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23816), OleDb.OleDbType.DBTimeStamp),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23830), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23844), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(22254), OleDb.OleDbType.VarChar)}
        connection = AppCore.Settings2.Slot12.GetOleDbConnection
        command = New OleDb.OleDbCommand(sql, connection)
        If parameters IsNot Nothing Then
            command.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = CType(record, App.Timing.SessionState).Title
        parameters(1).Value = CType(record, App.Timing.SessionState).Label
        parameters(2).Value = CType(record, App.Timing.SessionState).Caption
        parameters(3).Value = CType(record, App.Timing.SessionState).Note
        parameters(4).Value = CType(record, App.Timing.SessionState).Scale
        parameters(5).Value = CType(record, App.Timing.SessionState).StartedAt
        parameters(6).Value = CType(record, App.Timing.SessionState).UpdatedAt
        parameters(7).Value = CType(record, App.Timing.SessionState).Delta
        parameters(8).Value = CType(record, App.Timing.SessionState).Weight
        parameters(9).Value = CType(record, App.Timing.SessionState).Tag
        If command.ExecuteNonQuery() > 0 Then
            UpdateRecord = True
        Else
            UpdateRecord = False
        End If
    End Function

    ''' <summary>
    ''' Uses the same command text and parameter set as UpdateRecord.
    ''' </summary>
    Public Shared Function SaveRecord(ByVal record As Object) As Boolean
        Dim sql As String
        Dim parameters() As OleDb.OleDbParameter
        Dim connection As OleDb.OleDbConnection
        Dim command As OleDb.OleDbCommand

        ' The text spliced into the command is the record's own Title, quote-doubled, rather than
        ' a separate id argument. Title is also bound as the first parameter.
        sql = Localization.ResourceStrings.agff(23858) & Replace(CStr(CType(record, App.Timing.SessionState).Title), "'", "''") & Localization.ResourceStrings.agff(7972)
        parameters = New OleDb.OleDbParameter() {
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23772), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23782), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(16292), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23792), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(22178), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23802), OleDb.OleDbType.DBTimeStamp),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23816), OleDb.OleDbType.DBTimeStamp),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23830), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(23844), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Localization.ResourceStrings.agff(22254), OleDb.OleDbType.VarChar)}
        connection = AppCore.Settings2.Slot12.GetOleDbConnection
        command = New OleDb.OleDbCommand(sql, connection)
        If parameters IsNot Nothing Then
            command.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = CType(record, App.Timing.SessionState).Title
        parameters(1).Value = CType(record, App.Timing.SessionState).Label
        parameters(2).Value = CType(record, App.Timing.SessionState).Caption
        parameters(3).Value = CType(record, App.Timing.SessionState).Note
        parameters(4).Value = CType(record, App.Timing.SessionState).Scale
        parameters(5).Value = CType(record, App.Timing.SessionState).StartedAt
        parameters(6).Value = CType(record, App.Timing.SessionState).UpdatedAt
        parameters(7).Value = CType(record, App.Timing.SessionState).Delta
        parameters(8).Value = CType(record, App.Timing.SessionState).Weight
        parameters(9).Value = CType(record, App.Timing.SessionState).Tag
        If command.ExecuteNonQuery() > 0 Then
            SaveRecord = True
        Else
            SaveRecord = False
        End If
    End Function

    ''' <summary>
    ''' Deletes by id and uses the same quote doubling and closing fragment as the other id-based
    ''' methods.
    ''' </summary>
    Public Shared Function DeleteRecord(ByVal recordId As Object) As Boolean
        Dim sql As String
        Dim connection As OleDb.OleDbConnection
        Dim command As OleDb.OleDbCommand

        sql = Localization.ResourceStrings.agff(24098) & Replace(CStr(recordId), "'", "''") & Localization.ResourceStrings.agff(7972)
        connection = AppCore.Settings2.Slot12.GetOleDbConnection
        command = New OleDb.OleDbCommand(sql, connection)
        ' False when no row matched the id, so a second delete of the same id returns False.
        If command.ExecuteNonQuery() > 0 Then
            DeleteRecord = True
        Else
            DeleteRecord = False
        End If
    End Function
End Class

End Namespace
