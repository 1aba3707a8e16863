' Runs report and record queries against the OleDb connection returned by Settings2.Slot12, with
' SQL text, parameter names and format strings taken from ResourceStrings by number. Reads either
' fill a DataTable through LoadDataTable or map one data-reader row into a SessionRecord column by
' column. Writes use ExecuteNonQuery and count as successful when at least one row is affected.
' Key lookups put the key straight into the SQL with single quotes doubled, while inserts and
' updates pass field values as positional OleDb parameters. BuildDateKey relies on SaveRecord's
' row check to pick an unused key for the current day.
Imports System.Data.OleDb
Imports AppCore
Imports Localization
Imports Timekeeping

Namespace ReportData2
    ''' <summary>
    ''' Only shared functions and no fields, so no state is kept between calls. Every method except
    ''' LoadDataTable gets its connection from Settings2.Slot12.
    ''' </summary>
    Friend Class ReportQueries

        Public Shared Function GetTableByDateRange(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            ' Both picker values go through the same resource format string, so the two dates
            ' reach the SQL in the same text layout. The pieces before, between and after them
            ' also come from resources. A control that is not a DateTimePicker makes DirectCast
            ' throw.
            Dim sql As String = ResourceStrings.GetString(77692) & Format(DirectCast(startPicker, DateTimePicker).Value, ResourceStrings.GetString(4084)) & ResourceStrings.GetString(22978) & Format(DirectCast(endPicker, DateTimePicker).Value, ResourceStrings.GetString(4084)) & ResourceStrings.GetString(20008)
            Dim tableName As String = ResourceStrings.GetString(14320)
            Return LoadDataTable(sql, tableName, conn)
        End Function

        ''' <summary>
        ''' The arguments arrive as Object and are cast here, so a connection that is not an
        ''' OleDbConnection throws before the Try.
        ''' </summary>
        Public Shared Function LoadDataTable(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim adapter As New OleDbDataAdapter()
            Dim ds As New DataSet()
            ' This empty table is what the caller gets back if the Fill fails.
            Dim table As New DataTable()
            Dim sql As String = CStr(sqlText)
            Dim cmd As New OleDbCommand(sql, DirectCast(connection, OleDbConnection))
            Try
                adapter.SelectCommand = cmd
                ' Fill creates a table in the DataSet under the given name, which is why the same
                ' name is used to read it back on the next line.
                adapter.Fill(ds, CStr(tableName))
                table = ds.Tables(CStr(tableName))
                Return table
            Catch ex As Exception
                Return table
            End Try
        End Function

        ''' <summary>
        ''' Despite the name, this only checks whether the keyed query returns a row: True if at
        ''' least one row is read, False otherwise. Nothing is written.
        ''' </summary>
        Public Shared Function SaveRecord(ByVal key As Object) As Boolean
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            ' Doubling single quotes keeps the key inside its string literal. For example, O'Hara
            ' becomes O''Hara.
            Dim sql As String = ResourceStrings.GetString(77854) & Replace(CStr(key), "'", "''") & ResourceStrings.GetString(7972)
            Dim cmd As New OleDbCommand(sql, conn)
            Dim reader As OleDbDataReader = cmd.ExecuteReader()
            Dim found As Boolean = reader.Read()
            If found Then
                reader.Close()
                Return True
            End If
            reader.Close()
            Return False
        End Function

        ''' <summary>
        ''' When no row matches, a fresh SessionRecord with default field values is returned rather
        ''' than Nothing.
        ''' </summary>
        Public Shared Function ReadRecord(ByVal key As Object) As SessionRecord
            Dim record As New SessionRecord()
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            Dim sql As String = ResourceStrings.GetString(77928) & Replace(CStr(key), "'", "''") & ResourceStrings.GetString(7972)
            Dim cmd As New OleDbCommand(sql, conn)
            Dim reader As OleDbDataReader = cmd.ExecuteReader()
            Try
            Dim found As Boolean = reader.Read()
            If found Then
                ' Columns are read by position, 0 through 9, so the column order of the resource
                ' query must match these assignments. A DBNull in any column makes the conversion
                ' throw, and the Finally still closes the reader.
                record.ElapsedTicks = CLng(reader.GetValue(0))
                record.Label = CStr(reader.GetValue(1))
                record.Timestamp = CDate(reader.GetValue(2))
                record.Note = CStr(reader.GetValue(3))
                record.Amount = CDbl(reader.GetValue(4))
                record.Offset = CDbl(reader.GetValue(5))
                record.Scale = CDbl(reader.GetValue(6))
                record.Total = CDbl(reader.GetValue(7))
                record.Balance = CDbl(reader.GetValue(8))
                record.Remark = CStr(reader.GetValue(9))
                reader.Close()
                Return record
            End If
            Finally
                reader.Close()
            End Try
            Return record
        End Function

        Public Shared Function InsertRecord(ByVal item As Object) As Boolean
            Dim sql As String = ResourceStrings.GetString(78090)
            ' OleDb binds parameters by position, not by name. These nine must stay in the same
            ' order as the placeholders in the resource SQL. ElapsedTicks is not among them.
            Dim params As OleDbParameter() = {New OleDbParameter(ResourceStrings.GetString(78342), OleDbType.VarChar), New OleDbParameter(ResourceStrings.GetString(78358), OleDbType.DBTimeStamp), New OleDbParameter(ResourceStrings.GetString(78372), OleDbType.VarChar), New OleDbParameter(ResourceStrings.GetString(78384), OleDbType.Decimal), New OleDbParameter(ResourceStrings.GetString(78398), OleDbType.Decimal), New OleDbParameter(ResourceStrings.GetString(78412), OleDbType.Decimal), New OleDbParameter(ResourceStrings.GetString(78426), OleDbType.Decimal), New OleDbParameter(ResourceStrings.GetString(78440), OleDbType.Decimal), New OleDbParameter(ResourceStrings.GetString(42368), OleDbType.VarChar)}
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            Dim cmd As New OleDbCommand(sql, conn)
            Dim hasParams As Boolean = params IsNot Nothing
            If hasParams Then
                cmd.Parameters.AddRange(params)
            End If
            ' The record is cast only after the command is built, so a wrong item type throws at
            ' this point without touching the database.
            Dim record As SessionRecord = DirectCast(item, SessionRecord)
            params(0).Value = record.Label
            params(1).Value = record.Timestamp
            params(2).Value = record.Note
            params(3).Value = record.Amount
            params(4).Value = record.Offset
            params(5).Value = record.Scale
            params(6).Value = record.Total
            params(7).Value = record.Balance
            params(8).Value = record.Remark
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        Public Shared Function UpdateRecord(ByVal item As Object) As Boolean
            Dim record As SessionRecord = DirectCast(item, SessionRecord)
            ' The row to change is picked by Label, placed in the SQL text with quotes doubled.
            ' Label is also sent again as the first parameter.
            Dim sql As String = ResourceStrings.GetString(78454) & Replace(record.Label, "'", "''") & ResourceStrings.GetString(7972)
            Dim params As OleDbParameter() = {New OleDbParameter(ResourceStrings.GetString(78342), OleDbType.VarChar), New OleDbParameter(ResourceStrings.GetString(78358), OleDbType.DBTimeStamp), New OleDbParameter(ResourceStrings.GetString(78372), OleDbType.VarChar), New OleDbParameter(ResourceStrings.GetString(78384), OleDbType.Decimal), New OleDbParameter(ResourceStrings.GetString(78398), OleDbType.Decimal), New OleDbParameter(ResourceStrings.GetString(78412), OleDbType.Decimal), New OleDbParameter(ResourceStrings.GetString(78426), OleDbType.Decimal), New OleDbParameter(ResourceStrings.GetString(78440), OleDbType.Decimal), New OleDbParameter(ResourceStrings.GetString(42368), OleDbType.VarChar)}
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            Dim cmd As New OleDbCommand(sql, conn)
            Dim hasParams As Boolean = params IsNot Nothing
            If hasParams Then
                cmd.Parameters.AddRange(params)
            End If
            params(0).Value = record.Label
            params(1).Value = record.Timestamp
            params(2).Value = record.Note
            params(3).Value = record.Amount
            params(4).Value = record.Offset
            params(5).Value = record.Scale
            params(6).Value = record.Total
            params(7).Value = record.Balance
            params(8).Value = record.Remark
            ' Returns False when no row has the given Label, since zero rows are affected.
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        Public Shared Function DeleteRecord(ByVal key As Object) As Boolean
            ' Returns True only if at least one row matched the key and was deleted.
            Dim sql As String = ResourceStrings.GetString(78720) & Replace(CStr(key), "'", "''") & ResourceStrings.GetString(7972)
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            Dim cmd As New OleDbCommand(sql, conn)
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Reads the first row produced by the resource query, using the same column mapping as
        ''' ReadRecord. An empty result gives a default SessionRecord.
        ''' </summary>
        Public Shared Function LoadFirstRecord() As SessionRecord
            Dim record As New SessionRecord()
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            Dim sql As String = ResourceStrings.GetString(78788)
            Dim cmd As New OleDbCommand(sql, conn)
            Dim reader As OleDbDataReader = cmd.ExecuteReader()
            Try
            Dim found As Boolean = reader.Read()
            If found Then
                record.ElapsedTicks = CLng(reader.GetValue(0))
                record.Label = CStr(reader.GetValue(1))
                record.Timestamp = CDate(reader.GetValue(2))
                record.Note = CStr(reader.GetValue(3))
                record.Amount = CDbl(reader.GetValue(4))
                record.Offset = CDbl(reader.GetValue(5))
                record.Scale = CDbl(reader.GetValue(6))
                record.Total = CDbl(reader.GetValue(7))
                record.Balance = CDbl(reader.GetValue(8))
                record.Remark = CStr(reader.GetValue(9))
                reader.Close()
                Return record
            End If
            Finally
                reader.Close()
            End Try
            Return record
        End Function

        Public Shared Function BuildDateKey() As String
            Dim prefix As String = ""
            Dim today As Date = Now
            ' The prefix is a resource string followed by the year, then the month and day, each
            ' formatted with the same resource format.
            prefix = ResourceStrings.GetString(78970) & today.Year.ToString() & Format(today.Month, ResourceStrings.GetString(43774)) & Format(today.Day, ResourceStrings.GetString(43774))
            Dim i As Integer
            Dim isFree As Boolean
            ' Tries suffixes 1 through 999 in order and returns the first full key for which
            ' SaveRecord finds no row. For example, if keys with suffixes 1 and 2 already exist
            ' and 3 does not, the key ending in 3 is returned. Each attempt runs one query.
            For i = 1 To 999
                isFree = Not SaveRecord(prefix & Format(i, ResourceStrings.GetString(43782)))
                If isFree Then
                    Return prefix & Format(i, ResourceStrings.GetString(43782))
                End If
            Next
            ' An empty string means all 999 keys for the day are taken, so callers need to check
            ' for it.
            Return ""
        End Function

    End Class
End Namespace
