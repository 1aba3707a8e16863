Imports System.Data.OleDb
Imports AppCore
Imports App.Timing3

Namespace App.Reports
    Partial Friend Class ReportQueries

        ''' <summary>
        ''' Runs AppHost2.StartupHelper.Run before passing this instance to RegisterInstance. All
        ''' the query methods below are Shared and work without any instance.
        ''' </summary>
        Public Sub New()
            AppHost2.StartupHelper.Run()
            RegisterInstance(Me)
        End Sub

        '按日期区间获取数据表
        Public Shared Function FetchPeriodTable(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            ' The connection comes from Settings2.Slot12.GetOleDbConnection and is never opened or
            ' closed here. FillTableFromAdapter hands it to OleDbDataAdapter.Fill, which opens a
            ' closed connection for the fill and returns it to its prior state.
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            ' The query text is built from resource fragments. Both picker dates are formatted
            ' with the same resource format string: the start date goes between the first two
            ' fragments and the end date before the last. Both arguments must be DateTimePicker
            ' controls, or DirectCast throws InvalidCastException.
            Dim sql As String = Localization.ResourceStrings.GetString(76052) & Format(DirectCast(startPicker, DateTimePicker).Value, Localization.ResourceStrings.GetString(4084)) & Localization.ResourceStrings.GetString(22978) & Format(DirectCast(endPicker, DateTimePicker).Value, Localization.ResourceStrings.GetString(4084)) & Localization.ResourceStrings.GetString(20008)
            Dim tableName As String = Localization.ResourceStrings.GetString(14320)
            ' The result table is named by resource 14320, the same name the other two fetch
            ' methods use.
            Dim table As DataTable = FillTableFromAdapter(sql, tableName, conn)
            Return table
        End Function

        ''' <summary>
        ''' Differs from FetchPeriodTable only in the leading query fragment, so it shares the date
        ''' formatting, the table name and the behaviour on failure.
        ''' </summary>
        Public Shared Function FetchPeriodTableByRange(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            Dim sql As String = Localization.ResourceStrings.GetString(76208) & Format(DirectCast(startPicker, DateTimePicker).Value, Localization.ResourceStrings.GetString(4084)) & Localization.ResourceStrings.GetString(22978) & Format(DirectCast(endPicker, DateTimePicker).Value, Localization.ResourceStrings.GetString(4084)) & Localization.ResourceStrings.GetString(20008)
            Dim tableName As String = Localization.ResourceStrings.GetString(14320)
            Dim table As DataTable = FillTableFromAdapter(sql, tableName, conn)
            Return table
        End Function

        Public Shared Function FetchFilteredTable(ByVal startPicker As Object, ByVal endPicker As Object, ByVal filter As Object) As DataTable
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            ' The filter is inserted into the query text rather than bound as a parameter, so each
            ' single quote is doubled first. O'Neil becomes O''Neil, which a quoted SQL text
            ' literal reads back as O'Neil.
            Dim sql As String = Localization.ResourceStrings.GetString(76394) & Replace(DirectCast(filter, String), "'", "''") & Localization.ResourceStrings.GetString(72616) & Format(DirectCast(startPicker, DateTimePicker).Value, Localization.ResourceStrings.GetString(4084)) & Localization.ResourceStrings.GetString(22978) & Format(DirectCast(endPicker, DateTimePicker).Value, Localization.ResourceStrings.GetString(4084)) & Localization.ResourceStrings.GetString(20008)
            Dim tableName As String = Localization.ResourceStrings.GetString(14320)
            Dim table As DataTable = FillTableFromAdapter(sql, tableName, conn)
            Return table
        End Function

        '读取日期区间内的合计
        Public Shared Function ReadRecord(ByVal startPicker As Object, ByVal endPicker As Object) As TimingState
            ' Any field not read below keeps whatever a new TimingState holds. The same unchanged
            ' object is returned when the query yields no row.
            Dim result As New TimingState
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            Dim sql As String = Localization.ResourceStrings.GetString(76522) & Format(DirectCast(startPicker, DateTimePicker).Value, Localization.ResourceStrings.GetString(4084)) & Localization.ResourceStrings.GetString(22978) & Format(DirectCast(endPicker, DateTimePicker).Value, Localization.ResourceStrings.GetString(4084)) & Localization.ResourceStrings.GetString(20008)
            Dim cmd As New OleDbCommand(sql, conn)
            ' ExecuteReader, unlike the adapter fill, needs the connection to be open already. The
            ' reader must be closed before the same connection can run another command.
            Dim reader As OleDbDataReader = cmd.ExecuteReader()

            If reader.Read() Then
                ' Each of the three columns is converted in its own Try. A column that cannot
                ' become a Double, such as a DBNull, leaves only its own field unset while the
                ' others are still read. For example, with column 0 null and columns 1 and 2
                ' holding 5 and 12.5, the result has 配货数量 5 and 金额 12.5.
                Try
                    result.数量 = CDbl(reader.GetValue(0))
                Catch ex As Exception

                End Try

                Try
                    result.配货数量 = CDbl(reader.GetValue(1))
                Catch ex As Exception

                End Try

                Try
                    result.金额 = CDbl(reader.GetValue(2))
                Catch ex As Exception

                End Try

                ' Both paths close the reader before returning, because the shared connection is
                ' used again by the next query.
                reader.Close()
                Return result
            End If

            reader.Close()
            Return result
        End Function

        ''' <summary>
        ''' The sql, tableName and connection arguments arrive as Object and are cast to String,
        ''' String and OleDbConnection. The command is built outside the Try, so a wrong argument
        ''' type throws to the caller instead of being caught.
        ''' </summary>
        Public Shared Function FillTableFromAdapter(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim adapter As New OleDbDataAdapter
            Dim ds As New DataSet
            Dim table As New DataTable
            Dim query As String = DirectCast(sql, String)
            Dim cmd As New OleDbCommand(query, DirectCast(connection, OleDbConnection))

            Try
                adapter.SelectCommand = cmd
                ' Fill adds a table named tableName to the fresh DataSet. The lookup by the same
                ' name on the next line therefore finds exactly the rows of this query.
                adapter.Fill(ds, DirectCast(tableName, String))
                table = ds.Tables(DirectCast(tableName, String))
                Return table
            Catch ex As Exception
                ' On any exception during the fill, the empty, column-less DataTable created at
                ' the start is returned instead of an error.
                Return table
            End Try
        End Function

        '判断记录是否存在
        Public Shared Function RecordExists(ByVal key As Object) As Boolean
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            ' The key is spliced into the text with its quotes doubled. The method only asks
            ' whether the query yields a first row and never looks at its columns.
            Dim sql As String = Localization.ResourceStrings.GetString(76738) & Replace(DirectCast(key, String), "'", "''") & Localization.ResourceStrings.GetString(7972)
            Dim cmd As New OleDbCommand(sql, conn)
            Dim reader As OleDbDataReader = cmd.ExecuteReader()

            ' Returns True when at least one row comes back. The reader is closed on both
            ' branches.
            If reader.Read() Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        End Function

        '读取一条记录的明细
        Public Shared Function ReadRecordDetails(ByVal key As Object) As TimingState
            Dim result As New TimingState
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            ' Uses the same key escaping as RecordExists. The eleven columns below are read by
            ' position, so their order must match the select list of the resource query.
            Dim sql As String = Localization.ResourceStrings.GetString(76812) & Replace(DirectCast(key, String), "'", "''") & Localization.ResourceStrings.GetString(7972)
            Dim cmd As New OleDbCommand(sql, conn)
            Dim reader As OleDbDataReader = cmd.ExecuteReader()

            If reader.Read() Then
                ' 编号 comes from column 0 and 配货方式 from column 10. No Try guards these conversions,
                ' so a DBNull in any column makes CLng, CDate, CStr or CDbl throw
                ' InvalidCastException to the caller.
                result.编号 = CLng(reader.GetValue(0))
                result.开单日期 = CDate(reader.GetValue(1))
                result.供应商 = CStr(reader.GetValue(2))
                result.单据编号 = CStr(reader.GetValue(3))
                result.Note = CStr(reader.GetValue(4))
                result.数量 = CDbl(reader.GetValue(5))
                result.配货数量 = CDbl(reader.GetValue(6))
                result.金额 = CDbl(reader.GetValue(7))
                result.区域 = CStr(reader.GetValue(8))
                result.款号 = CStr(reader.GetValue(9))
                result.配货方式 = CStr(reader.GetValue(10))
                reader.Close()
                Return result
            Else
                reader.Close()
                ' When no row matches, a new TimingState is returned, just as ReadRecord does.
                ' Callers cannot detect absence from the result; RecordExists is the check for
                ' that.
                Return result
            End If
        End Function

        '新增记录
        Public Shared Function SaveRecord(ByVal record As Object) As Boolean
            Dim sql As String = Localization.ResourceStrings.GetString(76976)
            ' OleDb binds parameters by position, not by name, so this array order must match the
            ' placeholder order in the query text. 编号 has no parameter and is not written by this
            ' insert.
            Dim parameters As OleDbParameter() = New OleDbParameter() {New OleDbParameter(Localization.ResourceStrings.GetString(73650), OleDbType.DBTimeStamp),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(42282), OleDbType.VarChar),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(73664), OleDbType.VarChar),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(73676), OleDbType.VarChar),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(42330), OleDbType.Decimal),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(42340), OleDbType.Decimal),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(77236), OleDbType.Decimal),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(22254), OleDbType.VarChar),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(42368), OleDbType.VarChar),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(73714), OleDbType.VarChar)}
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            Dim cmd As New OleDbCommand(sql, conn)

            If parameters IsNot Nothing Then
                ' The parameter objects are added before their values are set. This works because
                ' the command holds these same objects, so the assignments below reach it.
                cmd.Parameters.AddRange(parameters)
            End If

            ' Each field is read through a cast of the Object argument. Anything other than a
            ' TimingState throws InvalidCastException before the command runs.
            parameters(0).Value = DirectCast(record, TimingState).开单日期
            parameters(1).Value = DirectCast(record, TimingState).供应商
            parameters(2).Value = DirectCast(record, TimingState).单据编号
            parameters(3).Value = DirectCast(record, TimingState).Note
            parameters(4).Value = DirectCast(record, TimingState).数量
            parameters(5).Value = DirectCast(record, TimingState).配货数量
            parameters(6).Value = DirectCast(record, TimingState).金额
            parameters(7).Value = DirectCast(record, TimingState).区域
            parameters(8).Value = DirectCast(record, TimingState).款号
            parameters(9).Value = DirectCast(record, TimingState).配货方式

            ' Returns True only when the database reports at least one affected row. Errors from
            ' ExecuteNonQuery reach the caller, because no Try surrounds it.
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        '修改记录
        Public Shared Function UpdateRecord(ByVal record As Object) As Boolean
            ' The row to update is chosen by the record's 供应商 value, quote-doubled into the query
            ' text. The same value is also bound as the second parameter below.
            Dim sql As String = Localization.ResourceStrings.GetString(77250) & Replace(DirectCast(record, TimingState).供应商, "'", "''") & Localization.ResourceStrings.GetString(7972)
            ' Uses the same ten parameters in the same order as SaveRecord, so both queries must
            ' list their placeholders in that identical order.
            Dim parameters As OleDbParameter() = New OleDbParameter() {New OleDbParameter(Localization.ResourceStrings.GetString(73650), OleDbType.DBTimeStamp),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(42282), OleDbType.VarChar),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(73664), OleDbType.VarChar),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(73676), OleDbType.VarChar),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(42330), OleDbType.Decimal),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(42340), OleDbType.Decimal),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(77236), OleDbType.Decimal),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(22254), OleDbType.VarChar),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(42368), OleDbType.VarChar),
                                                                        New OleDbParameter(Localization.ResourceStrings.GetString(73714), OleDbType.VarChar)}
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            Dim cmd As New OleDbCommand(sql, conn)

            If parameters IsNot Nothing Then
                cmd.Parameters.AddRange(parameters)
            End If

            parameters(0).Value = DirectCast(record, TimingState).开单日期
            parameters(1).Value = DirectCast(record, TimingState).供应商
            parameters(2).Value = DirectCast(record, TimingState).单据编号
            parameters(3).Value = DirectCast(record, TimingState).Note
            parameters(4).Value = DirectCast(record, TimingState).数量
            parameters(5).Value = DirectCast(record, TimingState).配货数量
            parameters(6).Value = DirectCast(record, TimingState).金额
            parameters(7).Value = DirectCast(record, TimingState).区域
            parameters(8).Value = DirectCast(record, TimingState).款号
            parameters(9).Value = DirectCast(record, TimingState).配货方式

            ' Returns False when no row matched the 供应商 value, meaning nothing was changed.
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        '保存金额
        Public Shared Function SaveAmount(ByVal key As Object, ByVal amount As Double) As Boolean
            ' Updates the one row chosen by the key. The Double amount is bound to a Decimal-typed
            ' parameter under the same resource name SaveRecord uses for 金额.
            Dim sql As String = Localization.ResourceStrings.GetString(77522) & Replace(DirectCast(key, String), "'", "''") & Localization.ResourceStrings.GetString(7972)
            Dim parameters As OleDbParameter() = New OleDbParameter() {New OleDbParameter(Localization.ResourceStrings.GetString(77236), OleDbType.Decimal)}
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            Dim cmd As New OleDbCommand(sql, conn)

            If parameters IsNot Nothing Then
                cmd.Parameters.AddRange(parameters)
            End If

            parameters(0).Value = amount

            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        '删除记录
        Public Shared Function DeleteRecord(ByVal key As Object) As Boolean
            ' Deletes by key, with its quotes doubled. Returns False when no row matched, which
            ' includes a key that was never saved.
            Dim sql As String = Localization.ResourceStrings.GetString(77614) & Replace(DirectCast(key, String), "'", "''") & Localization.ResourceStrings.GetString(7972)
            Dim conn As OleDbConnection = Settings2.Slot12.GetOleDbConnection()
            Dim cmd As New OleDbCommand(sql, conn)

            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        '取得当天下一个未使用的编号
        Public Shared Function NextAvailableFileName() As String
            Dim prefix As String = ""
            ' Now is read once, so the date prefix cannot shift if the loop runs across midnight.
            Dim today As Date = Now
            ' The prefix is a resource fragment followed by the year, then the month and the day,
            ' both formatted with the same resource format string.
            prefix = Localization.ResourceStrings.GetString(77682) & today.Year.ToString() & Format(today.Month, Localization.ResourceStrings.GetString(43774)) & Format(today.Day, Localization.ResourceStrings.GetString(43774))

            ' Probes the numbers 1 to 999 in order, one RecordExists query each, and returns the
            ' first unused one. If 1 and 2 exist but 3 does not, the third probe returns the
            ' prefix plus 3 formatted by resource 43782. Nothing is written, so the number stays
            ' free until a record with it is saved.
            For i As Integer = 1 To 999
                If Not RecordExists(prefix & Format(i, Localization.ResourceStrings.GetString(43782))) Then
                    Return prefix & Format(i, Localization.ResourceStrings.GetString(43782))
                End If
            Next

            ' An empty string means all 999 numbers for the day already exist, so callers must
            ' check for it.
            Return ""
        End Function

    End Class
End Namespace
