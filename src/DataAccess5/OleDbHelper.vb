' Reads and writes timestamp records in a database through OLE DB. Every method gets its
' connection from the DatabaseConnector held in Settings2.Slot12. Every SQL text and parameter
' name comes from ResourceStrings.agff. Queries that return many rows go through FillDataTable
' into a DataTable, while single-key lookups use a data reader. UpdateRecord and InsertRecord copy
' twenty properties of a TimeStamps object into positional parameters. Key values are spliced into
' the SQL text after their single quotes are doubled.
Imports System.Data.OleDb
Imports App.Timestamps
Imports AppCore
Imports DataAccess9
Imports Localization

Namespace DataAccess5
    ''' <summary>
    ''' Holds only shared functions and no fields, so callers use it without making an instance and
    ''' nothing carries over between calls.
    ''' </summary>
    Friend Class OleDbHelper

        ''' <summary>
        ''' Builds a query around the values of two DateTimePicker controls, both formatted with the
        ''' same pattern. It returns the rows under the same table name that LoadTable uses. Both
        ''' arguments must be DateTimePicker instances, or the casts throw InvalidCastException.
        ''' </summary>
        Public Shared Function LoadDateRangeTable(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim connection As OleDbConnection = CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection()
            Dim sql As String = ResourceStrings.agff(46500) & Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(22978) & Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(20008)
            Dim tableName As String = ResourceStrings.agff(14320)
            Return FillDataTable(sql, tableName, connection)
        End Function

        Public Shared Function LoadTable(ByVal keyValue As Object) As DataTable
            Dim connection As OleDbConnection = CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection()
            ' Doubling each single quote keeps a quote inside the key from ending the SQL string
            ' literal, so a key ab'c is sent as ab''c.
            Dim sql As String = ResourceStrings.agff(46742) & Replace(CStr(keyValue), "'", "''") & ResourceStrings.agff(7972)
            Dim tableName As String = ResourceStrings.agff(14320)
            Return FillDataTable(sql, tableName, connection)
        End Function

        ''' <summary>
        ''' Runs the SQL as the select command of a data adapter and returns the table it fills.
        ''' Fill opens a closed connection for the call and closes it again. Unlike the reader-based
        ''' methods below, this one therefore does not need a connection that is already open.
        ''' </summary>
        Public Shared Function FillDataTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim adapter As New OleDbDataAdapter
            Dim dataSet As New DataSet
            Dim table As New DataTable
            Dim commandText As String = CStr(sql)
            Dim command As New OleDbCommand(commandText, CType(connection, OleDbConnection))
            Try
                adapter.SelectCommand = command
                ' Fill names the table it creates after tableName, which is why the lookup on the
                ' next line uses the same string.
                adapter.Fill(dataSet, CStr(tableName))
                table = dataSet.Tables(CStr(tableName))
                Return table
            Catch ex As Exception
                ' Any failure, whether in the SQL text or the connection, yields the empty
                ' DataTable made at the start. Callers then see zero rows rather than an
                ' exception.
                Return table
            End Try
        End Function

        ''' <summary>
        ''' Returns True when the keyed query yields at least one row. Only the first Read is
        ''' checked, and the row's values are never looked at.
        ''' </summary>
        Public Shared Function RecordExists(ByVal keyValue As Object) As Boolean
            Dim connection As OleDbConnection = CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection()
            Dim sql As String = ResourceStrings.agff(46968) & Replace(CStr(keyValue), "'", "''") & ResourceStrings.agff(7972)
            Dim command As New OleDbCommand(sql, connection)
            ' ExecuteReader, unlike DataAdapter.Fill, throws if the connection is not open, so
            ' this relies on GetOleDbConnection handing back an open connection. The same holds
            ' for ReadRecord and for every ExecuteNonQuery call below.
            Dim reader As OleDbDataReader = command.ExecuteReader()
            Dim found As Boolean = reader.Read()
            If found Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Fills a new TimeStamps from the first row of the keyed query. When no row matches, the
        ''' record comes back with its default values. Callers cannot tell a missing key from a
        ''' record of defaults without calling RecordExists first.
        ''' </summary>
        Public Shared Function ReadRecord(ByVal keyValue As Object) As Global.App.Timestamps.TimeStamps
            Dim record As New Global.App.Timestamps.TimeStamps
            Dim connection As OleDbConnection = CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection()
            Dim sql As String = ResourceStrings.agff(47038) & Replace(CStr(keyValue), "'", "''") & ResourceStrings.agff(7972)
            Dim command As New OleDbCommand(sql, connection)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            Try
            If reader.Read() Then
                ' Columns are read by position from 0 to 20, so the select list behind the query
                ' must keep this order. Each column must hold a value, since CLng, CDate, CStr and
                ' CDbl throw on DBNull.
                record.ElapsedTicks = CLng(reader.GetValue(0))
                record.CurrentTime = CDate(reader.GetValue(1))
                record.Prefix = CStr(reader.GetValue(2))
                record.Suffix = CStr(reader.GetValue(3))
                record.Title = CStr(reader.GetValue(4))
                record.Caption = CStr(reader.GetValue(5))
                record.Header = CStr(reader.GetValue(6))
                record.Footer = CStr(reader.GetValue(7))
                record.Note = CStr(reader.GetValue(8))
                record.Tag = CStr(reader.GetValue(9))
                record.Comment = CStr(reader.GetValue(10))
                record.Description = CStr(reader.GetValue(11))
                record.Ratio = CDbl(reader.GetValue(12))
                record.Source = CStr(reader.GetValue(13))
                record.Offset = CDbl(reader.GetValue(14))
                record.Scale = CDbl(reader.GetValue(15))
                record.Weight = CDbl(reader.GetValue(16))
                record.Bias = CDbl(reader.GetValue(17))
                record.Summary = CStr(reader.GetValue(18))
                record.DisplayText = CStr(reader.GetValue(19))
                record.Marker = CStr(reader.GetValue(20))
                reader.Close()
                Return record
            Else
                reader.Close()
                Return record
            End If
            Finally
                ' The Finally runs on every path, including when a conversion above throws, so the
                ' reader is closed in that case too.
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Sends the values of a TimeStamps record through the update statement. It returns True
        ''' when at least one row changed, and False when the statement matched nothing.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal item As Object) As Boolean
            Dim sql As String = ResourceStrings.agff(47270)
            ' OLE DB binds parameters by position, not by name, so this array order must match the
            ' placeholder order in the SQL text. The names only label the parameters. Types matter
            ' too: the Double properties go into Decimal parameters and CurrentTime into
            ' DBTimeStamp.
            Dim parameters As OleDbParameter() = New OleDbParameter() { _
                New OleDbParameter(ResourceStrings.agff(42268), OleDbType.DBTimeStamp), _
                New OleDbParameter(ResourceStrings.agff(42282), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(42296), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22026), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22040), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(42310), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(42320), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22104), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22114), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22134), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22144), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22166), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.agff(22124), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(47690), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.agff(47702), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.agff(47714), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.agff(47726), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.agff(47740), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(47754), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(42368), OleDbType.VarChar)}
            Dim connection As OleDbConnection = CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection()
            Dim command As New OleDbCommand(sql, connection)
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            ' The item must be a TimeStamps, or the cast throws. ElapsedTicks, which ReadRecord
            ' fills from column 0, is not among the values sent here.
            Dim record As Global.App.Timestamps.TimeStamps = CType(item, Global.App.Timestamps.TimeStamps)
            ' parameters(n) takes the property that ReadRecord reads from column n+1. For example,
            ' parameters(11) gets Ratio, which comes from column 12, and parameters(19) gets
            ' Marker from column 20.
            parameters(0).Value = record.CurrentTime
            parameters(1).Value = record.Prefix
            parameters(2).Value = record.Suffix
            parameters(3).Value = record.Title
            parameters(4).Value = record.Caption
            parameters(5).Value = record.Header
            parameters(6).Value = record.Footer
            parameters(7).Value = record.Note
            parameters(8).Value = record.Tag
            parameters(9).Value = record.Comment
            parameters(10).Value = record.Description
            parameters(11).Value = record.Ratio
            parameters(12).Value = record.Source
            parameters(13).Value = record.Offset
            parameters(14).Value = record.Scale
            parameters(15).Value = record.Weight
            parameters(16).Value = record.Bias
            parameters(17).Value = record.Summary
            parameters(18).Value = record.DisplayText
            parameters(19).Value = record.Marker
            ' ExecuteNonQuery returns the number of affected rows. A count of 1 gives True, and 0,
            ' when no row fits the statement, gives False.
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Builds the same twenty parameters in the same order as UpdateRecord but runs the insert
        ''' statement. True means the database reported at least one row added. Any change to the
        ''' parameter list must be made in both methods, or one statement will bind values to the
        ''' wrong placeholders.
        ''' </summary>
        Public Shared Function InsertRecord(ByVal item As Object) As Boolean
            Dim sql As String = ResourceStrings.agff(47768)
            Dim parameters As OleDbParameter() = New OleDbParameter() { _
                New OleDbParameter(ResourceStrings.agff(42268), OleDbType.DBTimeStamp), _
                New OleDbParameter(ResourceStrings.agff(42282), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(42296), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22026), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22040), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(42310), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(42320), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22104), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22114), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22134), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22144), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(22166), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.agff(22124), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(47690), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.agff(47702), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.agff(47714), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.agff(47726), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.agff(47740), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(47754), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.agff(42368), OleDbType.VarChar)}
            Dim connection As OleDbConnection = CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection()
            Dim command As New OleDbCommand(sql, connection)
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            ' As in UpdateRecord, ElapsedTicks is not among the values this statement sends.
            Dim record As Global.App.Timestamps.TimeStamps = CType(item, Global.App.Timestamps.TimeStamps)
            parameters(0).Value = record.CurrentTime
            parameters(1).Value = record.Prefix
            parameters(2).Value = record.Suffix
            parameters(3).Value = record.Title
            parameters(4).Value = record.Caption
            parameters(5).Value = record.Header
            parameters(6).Value = record.Footer
            parameters(7).Value = record.Note
            parameters(8).Value = record.Tag
            parameters(9).Value = record.Comment
            parameters(10).Value = record.Description
            parameters(11).Value = record.Ratio
            parameters(12).Value = record.Source
            parameters(13).Value = record.Offset
            parameters(14).Value = record.Scale
            parameters(15).Value = record.Weight
            parameters(16).Value = record.Bias
            parameters(17).Value = record.Summary
            parameters(18).Value = record.DisplayText
            parameters(19).Value = record.Marker
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Deletes the rows that match the quote-escaped key and returns True when at least one was
        ''' removed. A key that matches nothing returns False rather than throwing. Unlike
        ''' FillDataTable, any database error here propagates to the caller.
        ''' </summary>
        Public Shared Function DeleteRecord(ByVal keyValue As Object) As Boolean
            Dim sql As String = ResourceStrings.agff(48196) & Replace(CStr(keyValue), "'", "''") & ResourceStrings.agff(7972)
            Dim connection As OleDbConnection = CType(Settings2.Slot12, DatabaseConnector).GetOleDbConnection()
            Dim command As New OleDbCommand(sql, connection)
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

    End Class
End Namespace
