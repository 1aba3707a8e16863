' Reads and writes ReportHeader rows through OLE DB, with every SQL fragment, format string and
' parameter name taken from ResourceStrings by number. Each method gets its connection from
' AppCore.Settings2.Slot12.GetOleDbConnection, then either splices one caller value, with single
' quotes doubled, between two resource fragments or fills a positional parameter list from a
' ReportHeader. GetDataTableByDateRange and GetDataTableByCode hand their query to FillDataTable,
' which returns a DataTable. ReadRecord maps one row's 24 ordinal columns onto a ReportHeader, and
' UpdateRecord and InsertRecord send 23 of those fields back in the same order. Every write
' reports only whether at least one row changed.
Imports Localization

Namespace OleDbData
    ''' <summary>
    ''' All members are Shared and keep no state between calls. The connection from Slot12 is the
    ''' only thing they share, and no method here closes or disposes it.
    ''' </summary>
    Friend Class DataAccessHelper

        ''' <summary>
        ''' Both arguments must be DateTimePicker controls, because DirectCast throws
        ''' InvalidCastException for any other type. Each picker's Value is formatted with the same
        ''' resource format string and spliced into the text, so the database receives the dates as
        ''' text in that format, not as typed parameters.
        ''' </summary>
        Public Shared Function GetDataTableByDateRange(ByVal startdate As Object, ByVal enddate As Object) As DataTable
            Dim tablename As DataTable
            Dim sql As String
            Dim sTable As String
            ' The connection is not opened here. The adapter's Fill inside FillDataTable opens a
            ' closed connection itself and returns it to its prior state afterwards.
            Dim Conn As System.Data.OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
            sql = ResourceStrings.GetString(74250) & Format(DirectCast(startdate, DateTimePicker).Value, ResourceStrings.GetString(4084)) & ResourceStrings.GetString(22978) & Format(DirectCast(enddate, DateTimePicker).Value, ResourceStrings.GetString(4084)) & ResourceStrings.GetString(20008)
            sTable = ResourceStrings.GetString(14320)
            ' A failed fill comes back as an empty DataTable, not as an exception, because
            ' FillDataTable catches errors raised during the fill.
            tablename = FillDataTable(sql, sTable, Conn)
            Return tablename
        End Function

        Public Shared Function GetDataTableByCode(ByVal FNo As Object) As DataTable
            Dim tablename As DataTable
            Dim sql As String
            Dim sTable As String
            Dim Conn As System.Data.OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
            ' Doubling each single quote keeps the value intact inside a single-quoted SQL
            ' literal. For example, a'b becomes a''b. The closing fragment 7972 is the same one
            ' used by every other method here that splices a value.
            sql = ResourceStrings.GetString(74512) & Replace(CStr(FNo), "'", "''") & ResourceStrings.GetString(7972)
            sTable = ResourceStrings.GetString(14320)
            tablename = FillDataTable(sql, sTable, Conn)
            Return tablename
        End Function

        ''' <summary>
        ''' All three arguments are typed Object and cast inside. If Conn is not an OleDbConnection,
        ''' the DirectCast fails before the Try, so that error does reach the caller.
        ''' </summary>
        Public Shared Function FillDataTable(ByVal sql As Object, ByVal tableName As Object, ByVal Conn As Object) As DataTable
            Dim da As New System.Data.OleDb.OleDbDataAdapter
            Dim ds As New DataSet
            Dim dt As New DataTable
            Dim sqlText As String = CStr(sql)
            Dim sql_Cmd As New System.Data.OleDb.OleDbCommand(sqlText, DirectCast(Conn, System.Data.OleDb.OleDbConnection))
            Try
                da.SelectCommand = sql_Cmd
                ' Fill names the table it creates after tableName, which is why the next line can
                ' look it up by the same string.
                da.Fill(ds, CStr(tableName))
                dt = ds.Tables(CStr(tableName))
                Return dt
            Catch ex As Exception
                ' dt is still the empty table created at the top, so any failure in Fill or in the
                ' lookup shows up to the caller only as a table with no rows and no columns.
                Return dt
            End Try
        End Function

        ''' <summary>
        ''' Runs the query built from resource 74752 and reports only whether the reader yields a
        ''' first row; no column value is read. The reader is closed on both branches, but an
        ''' exception from ExecuteReader or Read propagates to the caller.
        ''' </summary>
        Public Shared Function HasRecords(ByVal sFNo As Object) As Boolean
            Dim Conn As System.Data.OleDb.OleDbConnection
            Dim blReader As System.Data.OleDb.OleDbDataReader
            Dim blbl As Boolean
            Dim Sql As String
            Conn = AppCore.Settings2.Slot12.GetOleDbConnection()
            Sql = ResourceStrings.GetString(74752) & Replace(CStr(sFNo), "'", "''") & ResourceStrings.GetString(7972)
            Dim bCmd As New System.Data.OleDb.OleDbCommand(Sql, Conn)
            ' Unlike the adapter's Fill, ExecuteReader requires Conn to be open already, or it
            ' throws InvalidOperationException.
            blReader = bCmd.ExecuteReader
            If blReader.Read = True Then
                blReader.Close()
                blbl = True
            Else
                blReader.Close()
                blbl = False
            End If
            Return blbl
        End Function

        ''' <summary>
        ''' Returns a ReportHeader filled from the first row that matches Index. If no row matches,
        ''' it returns the newly constructed object untouched. Any further rows are ignored.
        ''' </summary>
        Public Shared Function ReadRecord(ByVal Index As Object) As App.Reporting.ReportHeader
            Dim O As App.Reporting.ReportHeader
            Dim Sql As String
            Dim Conn As System.Data.OleDb.OleDbConnection
            Dim SqlCmd As System.Data.OleDb.OleDbCommand
            Dim Reader As System.Data.OleDb.OleDbDataReader
            Dim ff As Boolean
            O = New App.Reporting.ReportHeader
            Conn = AppCore.Settings2.Slot12.GetOleDbConnection()
            Sql = ResourceStrings.GetString(74822) & Replace(CStr(Index), "'", "''") & ResourceStrings.GetString(7972)
            SqlCmd = New System.Data.OleDb.OleDbCommand(Sql, Conn)
            Reader = SqlCmd.ExecuteReader
            Try
            ' Columns are read by ordinal, so the query's select list must keep exactly this order
            ' of 24 columns. Column 0 feeds Counter, and columns 1 to 23 line up with parameters 0
            ' to 22 in UpdateRecord and InsertRecord. For example, column 19 becomes Ratio, which
            ' is sent back as Paras(18).
            ff = Reader.Read
            If ff Then
                ' CLng, CDate, CStr and CDbl throw InvalidCastException on DBNull, so a null in
                ' any of these columns aborts the read. The Finally block still closes the reader
                ' before the exception leaves.
                O.Counter = CLng(Reader.GetValue(0))
                O.Timestamp = CDate(Reader.GetValue(1))
                O.Label = CStr(Reader.GetValue(2))
                O.acya = CStr(Reader.GetValue(3))
                O.acyb = CStr(Reader.GetValue(4))
                O.acyc = CStr(Reader.GetValue(5))
                O.acyd = CStr(Reader.GetValue(6))
                O.acye = CStr(Reader.GetValue(7))
                O.Status = CStr(Reader.GetValue(8))
                O.acyg = CStr(Reader.GetValue(9))
                O.acyh = CStr(Reader.GetValue(10))
                O.Source = CStr(Reader.GetValue(11))
                O.Tag = CStr(Reader.GetValue(12))
                O.acyk = CStr(Reader.GetValue(13))
                O.acyl = CDbl(Reader.GetValue(14))
                O.acym = CDbl(Reader.GetValue(15))
                O.acyn = CDbl(Reader.GetValue(16))
                O.acyo = CDbl(Reader.GetValue(17))
                O.acyp = CStr(Reader.GetValue(18))
                O.Ratio = CDbl(Reader.GetValue(19))
                O.acyr = CDbl(Reader.GetValue(20))
                O.acys = CDbl(Reader.GetValue(21))
                O.acyt = CStr(Reader.GetValue(22))
                O.Banner = CStr(Reader.GetValue(23))
                Reader.Close()
                ' Returning from inside the Try still runs the Finally block on the way out.
                Return O
            End If
            Finally
            Reader.Close()
            End Try
            ' Reached only when Read found no row, so O is returned exactly as its constructor
            ' left it.
            Return O
        End Function

        ''' <summary>
        ''' Data must be a ReportHeader; the cast to RR happens after the command and its parameters
        ''' are already built. The statement text comes whole from resource 75068 with no value
        ''' spliced in, so the rows it changes are decided by that text and the 23 parameter values.
        ''' Counter is never sent.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal Data As Object) As Boolean
            Dim Sql As String
            Dim Paras() As System.Data.OleDb.OleDbParameter
            Dim Conn As System.Data.OleDb.OleDbConnection
            Dim SqlCmd As System.Data.OleDb.OleDbCommand
            Dim M As Boolean
            Dim RR As App.Reporting.ReportHeader
            Sql = ResourceStrings.GetString(75068)
            ' OLE DB text commands bind parameters by position, not by name, so this array's order
            ' must match the placeholders in the statement. The resource names only label the
            ' parameters. Types follow the ReportHeader fields: DBTimeStamp for Timestamp, Decimal
            ' for the fields ReadRecord reads with CDbl, and VarChar for the strings.
            Paras = New System.Data.OleDb.OleDbParameter() {
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(73650), System.Data.OleDb.OleDbType.DBTimeStamp),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(42282), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(73664), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(73676), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22254), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22040), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22026), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(42310), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(42320), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22104), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22114), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22134), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22144), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22166), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22198), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22178), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(42330), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22124), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(73692), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(42340), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(73704), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(42368), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(73714), System.Data.OleDb.OleDbType.VarChar)}
            Conn = AppCore.Settings2.Slot12.GetOleDbConnection()
            SqlCmd = New System.Data.OleDb.OleDbCommand(Sql, Conn)
            M = Paras IsNot Nothing
            If M Then
                ' AddRange adds these same parameter objects to the command, so setting Value on
                ' Paras afterwards still reaches the command.
                SqlCmd.Parameters.AddRange(Paras)
            End If
            RR = DirectCast(Data, App.Reporting.ReportHeader)
            ' Paras(i) carries the field that ReadRecord takes from column i+1. For example,
            ' Paras(13) holds acyl, which came from column 14.
            Paras(0).Value = RR.Timestamp
            Paras(1).Value = RR.Label
            Paras(2).Value = RR.acya
            Paras(3).Value = RR.acyb
            Paras(4).Value = RR.acyc
            Paras(5).Value = RR.acyd
            Paras(6).Value = RR.acye
            Paras(7).Value = RR.Status
            Paras(8).Value = RR.acyg
            Paras(9).Value = RR.acyh
            Paras(10).Value = RR.Source
            Paras(11).Value = RR.Tag
            Paras(12).Value = RR.acyk
            Paras(13).Value = RR.acyl
            Paras(14).Value = RR.acym
            Paras(15).Value = RR.acyn
            Paras(16).Value = RR.acyo
            Paras(17).Value = RR.acyp
            Paras(18).Value = RR.Ratio
            Paras(19).Value = RR.acyr
            Paras(20).Value = RR.acys
            Paras(21).Value = RR.acyt
            Paras(22).Value = RR.Banner
            ' Returns True when the provider reports at least one affected row. A statement that
            ' matches nothing returns 0 and gives False, while provider errors propagate as
            ' exceptions.
            If SqlCmd.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Unlike UpdateRecord, the statement text here has RR.Label spliced in, while the same
        ''' Label also travels as parameter 1. The cast happens up front, so a non-ReportHeader
        ''' argument throws before any SQL is built.
        ''' </summary>
        Public Shared Function InsertRecord(ByVal T As Object) As Boolean
            Dim Sql As String
            Dim Paras() As System.Data.OleDb.OleDbParameter
            Dim Conn As System.Data.OleDb.OleDbConnection
            Dim SqlCmd As System.Data.OleDb.OleDbCommand
            Dim M As Boolean
            Dim RR As App.Reporting.ReportHeader = DirectCast(T, App.Reporting.ReportHeader)
            ' Label is converted with CStr and its quotes are doubled before splicing. For
            ' example, a Label of a'b appears in the text as a''b.
            Sql = ResourceStrings.GetString(75522) & Replace(CStr(RR.Label), "'", "''") & ResourceStrings.GetString(7972)
            ' The list, its types and its order are identical to UpdateRecord's. A change to the
            ' column order therefore has to be made in both arrays and in ReadRecord's ordinals.
            Paras = New System.Data.OleDb.OleDbParameter() {
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(73650), System.Data.OleDb.OleDbType.DBTimeStamp),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(42282), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(73664), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(73676), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22254), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22040), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22026), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(42310), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(42320), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22104), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22114), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22134), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22144), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22166), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22198), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22178), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(42330), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(22124), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(73692), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(42340), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(73704), System.Data.OleDb.OleDbType.Decimal),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(42368), System.Data.OleDb.OleDbType.VarChar),
                New System.Data.OleDb.OleDbParameter(ResourceStrings.GetString(73714), System.Data.OleDb.OleDbType.VarChar)}
            Conn = AppCore.Settings2.Slot12.GetOleDbConnection()
            SqlCmd = New System.Data.OleDb.OleDbCommand(Sql, Conn)
            M = Paras IsNot Nothing
            If M Then
                SqlCmd.Parameters.AddRange(Paras)
            End If
            ' Same positional mapping as UpdateRecord: Paras(0) is Timestamp, which comes from
            ' column 1, and Paras(22) is Banner, which comes from column 23.
            Paras(0).Value = RR.Timestamp
            Paras(1).Value = RR.Label
            Paras(2).Value = RR.acya
            Paras(3).Value = RR.acyb
            Paras(4).Value = RR.acyc
            Paras(5).Value = RR.acyd
            Paras(6).Value = RR.acye
            Paras(7).Value = RR.Status
            Paras(8).Value = RR.acyg
            Paras(9).Value = RR.acyh
            Paras(10).Value = RR.Source
            Paras(11).Value = RR.Tag
            Paras(12).Value = RR.acyk
            Paras(13).Value = RR.acyl
            Paras(14).Value = RR.acym
            Paras(15).Value = RR.acyn
            Paras(16).Value = RR.acyo
            Paras(17).Value = RR.acyp
            Paras(18).Value = RR.Ratio
            Paras(19).Value = RR.acyr
            Paras(20).Value = RR.acys
            Paras(21).Value = RR.acyt
            Paras(22).Value = RR.Banner
            ' True only when at least one row was affected; a result of 0 gives False.
            If SqlCmd.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Runs the statement from resource 75988 with tid spliced in after quote doubling, and
        ''' reports whether any row was affected. Nothing is read back, and ExecuteNonQuery needs
        ''' the connection to be open already.
        ''' </summary>
        Public Shared Function ExecuteCommand(ByVal tid As Object) As Boolean
            Dim Sql As String
            Dim Conn As System.Data.OleDb.OleDbConnection
            Dim SqlCmd As System.Data.OleDb.OleDbCommand
            Sql = ResourceStrings.GetString(75988) & Replace(CStr(tid), "'", "''") & ResourceStrings.GetString(7972)
            Conn = AppCore.Settings2.Slot12.GetOleDbConnection()
            SqlCmd = New System.Data.OleDb.OleDbCommand(Sql, Conn)
            If SqlCmd.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

    End Class
End Namespace
