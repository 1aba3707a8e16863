Imports System.Data.OleDb

Namespace DataAccess11
    ''' <summary>
    ''' Static helpers that read and write Scheduling.TimingState rows through an OleDb connection
    ''' obtained from AppCore.Settings2.Slot12. Every query or command text is assembled from
    ''' Localization.ResourceStrings fragments looked up by number.
    ''' </summary>
    Friend Class OleDbRecordGateway

        ''' <summary>
        ''' Builds a query from two DateTimePicker controls passed as Object and returns the table
        ''' filled by FillTable. Both arguments must really be DateTimePicker instances, because
        ''' CType throws InvalidCastException for anything else.
        ''' </summary>
        Public Shared Function LoadTableBetweenDates(ByVal 开始日期 As Object, ByVal 结束日期 As Object) As DataTable
            Dim dt As DataTable
            Dim tableName As String
            Dim sql As String
            Dim mycn As OleDbConnection

            ' The connection goes to FillTable, whose data adapter opens it for the fill if it is
            ' closed and then returns it to its earlier state.
            mycn = AppCore.Settings2.Slot12.GetOleDbConnection()

            ' Each picker's Value is formatted with the same resource format string 4084, so the
            ' start and end dates appear in the same text form between the fragments 68068, 22978
            ' and 20008.
            sql = Localization.ResourceStrings.GetString(68068) & Format(CType(开始日期, DateTimePicker).Value, Localization.ResourceStrings.GetString(4084)) & Localization.ResourceStrings.GetString(22978) & Format(CType(结束日期, DateTimePicker).Value, Localization.ResourceStrings.GetString(4084)) & Localization.ResourceStrings.GetString(20008)

            ' All three loaders use resource 14320 as the DataSet table name, and FillTable looks
            ' the result up under that same name.
            tableName = Localization.ResourceStrings.GetString(14320)

            dt = FillTable(sql, tableName, mycn)
            Return dt
        End Function

        ''' <summary>
        ''' Converts the caller's value with CStr, places it between fragments 68312 and 7972, and
        ''' returns the table from FillTable.
        ''' </summary>
        Public Shared Function LoadTableByFilter(ByVal 条件 As Object) As DataTable
            Dim dt As DataTable
            Dim tableName As String
            Dim sql As String
            Dim mycn As OleDbConnection

            mycn = AppCore.Settings2.Slot12.GetOleDbConnection()

            sql = Localization.ResourceStrings.GetString(68312) & CStr(条件) & Localization.ResourceStrings.GetString(7972)

            tableName = Localization.ResourceStrings.GetString(14320)

            dt = FillTable(sql, tableName, mycn)
            Return dt
        End Function

        ''' <summary>
        ''' Follows the same steps as LoadTableByFilter, with only the leading fragment 68534
        ''' different. The closing fragment 7972 is also used by HasRecord, ReadRecord and
        ''' DeleteRecord.
        ''' </summary>
        Public Shared Function LoadTableByCriteria(ByVal 条件 As Object) As DataTable
            Dim dt As DataTable
            Dim tableName As String
            Dim sql As String
            Dim mycn As OleDbConnection

            mycn = AppCore.Settings2.Slot12.GetOleDbConnection()

            sql = Localization.ResourceStrings.GetString(68534) & CStr(条件) & Localization.ResourceStrings.GetString(7972)

            tableName = Localization.ResourceStrings.GetString(14320)

            dt = FillTable(sql, tableName, mycn)
            Return dt
        End Function

        ''' <summary>
        ''' Runs a query through an OleDbDataAdapter into a new DataSet and returns the table
        ''' registered under tableName. All three arguments arrive as Object: sqlText and tableName
        ''' pass through CStr, and connection must be an OleDbConnection.
        ''' </summary>
        Public Shared Function FillTable(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim da As OleDbDataAdapter
            Dim ds As DataSet
            Dim dt As DataTable
            Dim sql As String
            Dim OleCmd As OleDbCommand

            da = New OleDbDataAdapter
            ds = New DataSet()
            ' Callers get this empty table back if anything in the Try block throws, so an empty
            ' result can mean either no rows or a query that failed.
            dt = New DataTable

            sql = CStr(sqlText)

            ' The cast sits outside the Try, so a connection argument of the wrong type raises
            ' InvalidCastException to the caller instead of returning the empty table.
            OleCmd = New OleDbCommand(sql, CType(connection, OleDbConnection))

            Try
                da.SelectCommand = OleCmd

                ' Fill creates a table named tableName in the DataSet and adds one row per result
                ' row. If the connection is closed, the adapter opens it for the fill and closes
                ' it again afterwards.
                da.Fill(ds, CStr(tableName))

                ' Looking the table up by the same name used in Fill returns the table that was
                ' just filled.
                dt = ds.Tables(CStr(tableName))
                Return dt
            Catch ex As Exception
                ' Every exception from the command, the fill or the lookup is caught here, and the
                ' empty table created before the Try is returned with no error details passed on.
                Return dt
            End Try
        End Function

        ''' <summary>
        ''' Reports whether the query built from 条件, between fragments 68756 and 7972, returns at
        ''' least one row.
        ''' </summary>
        Public Shared Function HasRecord(ByVal 条件 As Object) As Boolean
            Dim mycn As OleDbConnection
            Dim sql As String
            Dim OleCmd As OleDbCommand
            Dim rs As OleDbDataReader
            Dim found As Boolean

            mycn = AppCore.Settings2.Slot12.GetOleDbConnection()

            sql = Localization.ResourceStrings.GetString(68756) & CStr(条件) & Localization.ResourceStrings.GetString(7972)

            OleCmd = New OleDbCommand(sql, mycn)
            ' ExecuteReader does not open the connection itself, so this call relies on
            ' GetOleDbConnection returning an open connection. Any exception here propagates to
            ' the caller.
            rs = OleCmd.ExecuteReader()

            ' A single Read is enough, because True means a first row exists. No row values are
            ' read.
            found = rs.Read()

            If found Then
                ' The reader is closed in both branches before returning, which frees the
                ' connection for the next command. The connection itself is left as it was.
                rs.Close()
                Return True
            Else
                rs.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Reads the first row returned for 条件 into a TimingState, mapping columns 0 to 21 by
        ''' position. If no row matches, it returns a freshly constructed TimingState whose fields
        ''' hold whatever its constructor set.
        ''' </summary>
        Public Shared Function ReadRecord(ByVal 条件 As Object) As Scheduling.TimingState
            Dim result As Scheduling.TimingState
            Dim item As Scheduling.TimingState
            Dim mycn As OleDbConnection
            Dim sql As String
            Dim OleCmd As OleDbCommand
            Dim rs As OleDbDataReader
            Dim found As Boolean

            ' The object is created before the query so that the no-row branch can return it
            ' unchanged.
            item = New Scheduling.TimingState()

            mycn = AppCore.Settings2.Slot12.GetOleDbConnection()

            sql = Localization.ResourceStrings.GetString(68822) & CStr(条件) & Localization.ResourceStrings.GetString(7972)

            OleCmd = New OleDbCommand(sql, mycn)
            rs = OleCmd.ExecuteReader()

            found = rs.Read()

            If found Then
                ' Columns are read by ordinal, so the query in resource 68822 must return exactly
                ' this order: Revision in column 0, LastUpdated in 1, then the text and number
                ' fields through Weight in 21. A DBNull in any column makes its CLng, CDate, CStr
                ' or CDbl conversion throw.
                item.Revision = CLng(rs.GetValue(0))
                item.LastUpdated = CDate(rs.GetValue(1))
                item.Title = CStr(rs.GetValue(2))
                item.Subtitle = CStr(rs.GetValue(3))
                item.Notes = CStr(rs.GetValue(4))
                item.Prefix = CStr(rs.GetValue(5))
                item.Suffix = CStr(rs.GetValue(6))
                item.Header = CStr(rs.GetValue(7))
                item.Footer = CStr(rs.GetValue(8))
                item.Tag = CStr(rs.GetValue(9))
                item.[Alias] = CStr(rs.GetValue(10))
                item.Message = CStr(rs.GetValue(11))
                item.Comment = CStr(rs.GetValue(12))
                ' CDbl converts numeric provider types such as decimal or single to Double. A text
                ' column would be parsed using the current culture.
                item.Scale = CDbl(rs.GetValue(13))
                item.Offset = CDbl(rs.GetValue(14))
                item.Description = CStr(rs.GetValue(15))
                item.Rate = CDbl(rs.GetValue(16))
                item.Limit = CDbl(rs.GetValue(17))
                item.Threshold = CDbl(rs.GetValue(18))
                item.Caption = CStr(rs.GetValue(19))
                item.Summary = CStr(rs.GetValue(20))
                item.Weight = CDbl(rs.GetValue(21))

                ' Only the first row is used, and any further rows are discarded when the reader
                ' closes.
                rs.Close()
                result = item
            Else
                rs.Close()
                result = item
            End If

            Return result
        End Function

        ''' <summary>
        ''' Inserts the TimingState passed as 记录 using command text resource 69050 and 21 typed
        ''' parameters. It returns True when at least one row was affected.
        ''' </summary>
        Public Shared Function InsertRecord(ByVal 记录 As Object) As Boolean
            Dim sql As String
            Dim 参数() As OleDbParameter
            Dim mycn As OleDbConnection
            Dim OleCmd As OleDbCommand

            ' OleDb binds parameters by their position in the collection, not by name. The order
            ' of this array must therefore match both the placeholders in the command text and the
            ' index used for each field assignment below. Revision, which ReadRecord reads as
            ' column 0, is not among the 21 values bound here.
            sql = Localization.ResourceStrings.GetString(69050)

            参数 = New OleDbParameter() {
                New OleDbParameter(Localization.ResourceStrings.GetString(42268), OleDbType.DBTimeStamp),
                New OleDbParameter(Localization.ResourceStrings.GetString(42282), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22068), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22254), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22040), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22026), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(42310), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(42320), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22104), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22114), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22134), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22144), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22166), OleDbType.Decimal),
                New OleDbParameter(Localization.ResourceStrings.GetString(42330), OleDbType.Decimal),
                New OleDbParameter(Localization.ResourceStrings.GetString(22124), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(66284), OleDbType.Decimal),
                New OleDbParameter(Localization.ResourceStrings.GetString(45762), OleDbType.Decimal),
                New OleDbParameter(Localization.ResourceStrings.GetString(66296), OleDbType.Decimal),
                New OleDbParameter(Localization.ResourceStrings.GetString(66310), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(42368), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22178), OleDbType.VarChar)
            }

            mycn = AppCore.Settings2.Slot12.GetOleDbConnection()

            OleCmd = New OleDbCommand(sql, mycn)

            ' The values are set after AddRange. This works because the collection holds the same
            ' parameter objects as the array, so 参数(i) and the command's i-th parameter are one
            ' object. Each assignment casts 记录 to TimingState, so a record of another type throws
            ' InvalidCastException before the command runs.
            If 参数 IsNot Nothing Then
                OleCmd.Parameters.AddRange(参数)
            End If

            参数(0).Value = CType(记录, Scheduling.TimingState).LastUpdated
            参数(1).Value = CType(记录, Scheduling.TimingState).Title
            参数(2).Value = CType(记录, Scheduling.TimingState).Subtitle
            参数(3).Value = CType(记录, Scheduling.TimingState).Notes
            参数(4).Value = CType(记录, Scheduling.TimingState).Prefix
            参数(5).Value = CType(记录, Scheduling.TimingState).Suffix
            参数(6).Value = CType(记录, Scheduling.TimingState).Header
            参数(7).Value = CType(记录, Scheduling.TimingState).Footer
            参数(8).Value = CType(记录, Scheduling.TimingState).Tag
            参数(9).Value = CType(记录, Scheduling.TimingState).[Alias]
            参数(10).Value = CType(记录, Scheduling.TimingState).Message
            参数(11).Value = CType(记录, Scheduling.TimingState).Comment
            参数(12).Value = CType(记录, Scheduling.TimingState).Scale
            参数(13).Value = CType(记录, Scheduling.TimingState).Offset
            参数(14).Value = CType(记录, Scheduling.TimingState).Description
            参数(15).Value = CType(记录, Scheduling.TimingState).Rate
            参数(16).Value = CType(记录, Scheduling.TimingState).Limit
            参数(17).Value = CType(记录, Scheduling.TimingState).Threshold
            参数(18).Value = CType(记录, Scheduling.TimingState).Caption
            参数(19).Value = CType(记录, Scheduling.TimingState).Summary
            参数(20).Value = CType(记录, Scheduling.TimingState).Weight

            ' ExecuteNonQuery returns the number of affected rows, so a result of 0 gives False.
            ' Provider exceptions are not caught and reach the caller.
            If OleCmd.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Uses the same binding scheme as InsertRecord with command text 69468. The parameter
        ''' list, types and value order are identical, so the update's placeholders must follow the
        ''' same field order.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal 记录 As Object) As Boolean
            Dim sql As String
            Dim 参数() As OleDbParameter
            Dim mycn As OleDbConnection
            Dim OleCmd As OleDbCommand

            sql = Localization.ResourceStrings.GetString(69468)

            参数 = New OleDbParameter() {
                New OleDbParameter(Localization.ResourceStrings.GetString(42268), OleDbType.DBTimeStamp),
                New OleDbParameter(Localization.ResourceStrings.GetString(42282), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22068), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22254), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22040), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22026), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(42310), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(42320), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22104), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22114), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22134), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22144), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22166), OleDbType.Decimal),
                New OleDbParameter(Localization.ResourceStrings.GetString(42330), OleDbType.Decimal),
                New OleDbParameter(Localization.ResourceStrings.GetString(22124), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(66284), OleDbType.Decimal),
                New OleDbParameter(Localization.ResourceStrings.GetString(45762), OleDbType.Decimal),
                New OleDbParameter(Localization.ResourceStrings.GetString(66296), OleDbType.Decimal),
                New OleDbParameter(Localization.ResourceStrings.GetString(66310), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(42368), OleDbType.VarChar),
                New OleDbParameter(Localization.ResourceStrings.GetString(22178), OleDbType.VarChar)
            }

            mycn = AppCore.Settings2.Slot12.GetOleDbConnection()

            OleCmd = New OleDbCommand(sql, mycn)

            ' As in InsertRecord, the values are assigned after AddRange to the same parameter
            ' objects the command holds, and AddRange keeps the array order that sets each
            ' positional binding.
            If 参数 IsNot Nothing Then
                OleCmd.Parameters.AddRange(参数)
            End If

            参数(0).Value = CType(记录, Scheduling.TimingState).LastUpdated
            参数(1).Value = CType(记录, Scheduling.TimingState).Title
            参数(2).Value = CType(记录, Scheduling.TimingState).Subtitle
            参数(3).Value = CType(记录, Scheduling.TimingState).Notes
            参数(4).Value = CType(记录, Scheduling.TimingState).Prefix
            参数(5).Value = CType(记录, Scheduling.TimingState).Suffix
            参数(6).Value = CType(记录, Scheduling.TimingState).Header
            参数(7).Value = CType(记录, Scheduling.TimingState).Footer
            参数(8).Value = CType(记录, Scheduling.TimingState).Tag
            参数(9).Value = CType(记录, Scheduling.TimingState).[Alias]
            参数(10).Value = CType(记录, Scheduling.TimingState).Message
            参数(11).Value = CType(记录, Scheduling.TimingState).Comment
            参数(12).Value = CType(记录, Scheduling.TimingState).Scale
            参数(13).Value = CType(记录, Scheduling.TimingState).Offset
            参数(14).Value = CType(记录, Scheduling.TimingState).Description
            参数(15).Value = CType(记录, Scheduling.TimingState).Rate
            参数(16).Value = CType(记录, Scheduling.TimingState).Limit
            参数(17).Value = CType(记录, Scheduling.TimingState).Threshold
            参数(18).Value = CType(记录, Scheduling.TimingState).Caption
            参数(19).Value = CType(记录, Scheduling.TimingState).Summary
            参数(20).Value = CType(记录, Scheduling.TimingState).Weight

            ' Returns True when at least one row was updated. A record that matches no row returns
            ' False without raising an exception.
            If OleCmd.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Deletes the rows selected by the condition built from 条件 between fragments 69894 and
        ''' 7972, and returns True when at least one row was removed.
        ''' </summary>
        Public Shared Function DeleteRecord(ByVal 条件 As Object) As Boolean
            Dim sql As String
            Dim mycn As OleDbConnection
            Dim OleCmd As OleDbCommand

            sql = Localization.ResourceStrings.GetString(69894) & CStr(条件) & Localization.ResourceStrings.GetString(7972)

            mycn = AppCore.Settings2.Slot12.GetOleDbConnection()

            OleCmd = New OleDbCommand(sql, mycn)

            ' Zero affected rows returns False. No Try surrounds this call, so provider errors
            ' propagate to the caller.
            If OleCmd.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

    End Class
End Namespace
