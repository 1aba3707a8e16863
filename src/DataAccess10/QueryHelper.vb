' Runs OLE DB queries against the tables 采购单 and 配置基本信息. It offers date-range selects into a
' DataTable, single-row reads into a SessionRecord, and insert, update, delete and existence
' checks. The query methods get their connection from AppCore.Settings2.Slot12.GetOleDbConnection,
' while SelectTableSafe uses the connection it is handed. The three range methods funnel their SQL
' through SelectTableSafe. NextAvailableCode builds on RecordExists, probing candidate codes one
' at a time.
Imports App.Sessions

Namespace DataAccess10
    Friend Class QueryHelper
        ''' <summary>
        ''' Returns the 采购单 rows whose 单据日期 falls between the two pickers' dates, with both ends
        ''' included. Both arguments are cast to DateTimePicker, so any other object throws
        ''' InvalidCastException before a query runs. Only the date part is used: it is formatted as
        ''' yyyy-MM-dd and wrapped in #, the Access-style date literal.
        ''' </summary>
        Public Shared Function FillRangeTable(ByVal 开始时间 As Object, ByVal 截至时间 As Object) As DataTable
            Dim 返回 As DataTable
            Dim 表名 As String
            Dim 仓库连接 As OleDb.OleDbConnection
            Dim 语句 As String
            仓库连接 = AppCore.Settings2.Slot12.GetOleDbConnection()
            语句 = "select * from 采购单 where 单据日期>=#" & Format(CType(开始时间, DateTimePicker).Value, "yyyy-MM-dd") & "# and 单据日期<=#" & Format(CType(截至时间, DateTimePicker).Value, "yyyy-MM-dd") & "#"
            表名 = "数据表"
            返回 = SelectTableSafe(语句, 表名, 仓库连接)
            Return 返回
        End Function

        ''' <summary>
        ''' Builds exactly the same 采购单 query as FillRangeTable and returns the same result, with
        ''' the same cast requirements on its arguments.
        ''' </summary>
        Public Shared Function FillRangeTableChecked(ByVal 开始时间 As Object, ByVal 截至时间 As Object) As DataTable
            Dim 返回 As DataTable
            Dim 表名 As String
            Dim 仓库连接 As OleDb.OleDbConnection
            Dim 语句 As String
            仓库连接 = AppCore.Settings2.Slot12.GetOleDbConnection()
            语句 = "select * from 采购单 where 单据日期>=#" & Format(CType(开始时间, DateTimePicker).Value, "yyyy-MM-dd") & "# and 单据日期<=#" & Format(CType(截至时间, DateTimePicker).Value, "yyyy-MM-dd") & "#"
            表名 = "数据表"
            返回 = SelectTableSafe(语句, 表名, 仓库连接)
            Return 返回
        End Function

        ''' <summary>
        ''' Works like FillRangeTable, but the table name comes from CStr(单据表) and is concatenated
        ''' straight into the SQL text. That table must have a 单据日期 column. If it does not,
        ''' SelectTableSafe shows the error and returns an empty table.
        ''' </summary>
        Public Shared Function FillFilteredTable(ByVal 开始时间 As Object, ByVal 截至时间 As Object, ByVal 单据表 As Object) As DataTable
            Dim 返回 As DataTable
            Dim 表名 As String
            Dim 仓库连接 As OleDb.OleDbConnection
            Dim 语句 As String
            仓库连接 = AppCore.Settings2.Slot12.GetOleDbConnection()
            语句 = "select * from " & CStr(单据表) & " where 单据日期>=#" & Format(CType(开始时间, DateTimePicker).Value, "yyyy-MM-dd") & "# and 单据日期<=#" & Format(CType(截至时间, DateTimePicker).Value, "yyyy-MM-dd") & "#"
            表名 = "数据表"
            返回 = SelectTableSafe(语句, 表名, 仓库连接)
            Return 返回
        End Function

        ''' <summary>
        ''' Only the first matching row is read, and only its columns 4 to 6. With no row, a
        ''' default SessionRecord is returned.
        ''' </summary>
        Public Shared Function ReadRecord(ByVal 开始时间 As Object, ByVal 截至时间 As Object) As SessionRecord
            Dim 返回1 As SessionRecord
            Dim 返回2 As SessionRecord
            Dim 语句 As String
            Dim 仓库连接 As OleDb.OleDbConnection
            Dim 执行命令 As OleDb.OleDbCommand
            Dim 读取对象 As OleDb.OleDbDataReader
            Dim ReadState As Boolean
            返回2 = New SessionRecord
            仓库连接 = AppCore.Settings2.Slot12.GetOleDbConnection()
            语句 = "select * from 配置基本信息 where 单据日期>=#" & Format(CType(开始时间, DateTimePicker).Value, "yyyy-MM-dd") & "# and 单据日期<=#" & Format(CType(截至时间, DateTimePicker).Value, "yyyy-MM-dd") & "#"
            执行命令 = New OleDb.OleDbCommand(语句, 仓库连接)
            读取对象 = 执行命令.ExecuteReader()
            ' Only the first row in the range is read; any further matches are ignored.
            ReadState = 读取对象.Read
            If ReadState Then
                ' Total, Average and Rate each have their own Try. A column that fails CDbl, such
                ' as DBNull, leaves just that field at its default while the others still fill.
                Try
                    返回2.Total = CDbl(读取对象.GetValue(4))
                Catch ex As Exception
                End Try
                Try
                    返回2.Average = CDbl(读取对象.GetValue(5))
                Catch ex As Exception
                End Try
                Try
                    返回2.Rate = CDbl(读取对象.GetValue(6))
                Catch ex As Exception
                End Try
                读取对象.Close()
                返回1 = 返回2
            Else
                读取对象.Close()
                返回1 = 返回2
            End If
            Return 返回1
        End Function

        ''' <summary>
        ''' Fills a fresh DataSet through an adapter and returns the table stored under 表名.
        ''' DataAdapter.Fill opens a closed connection itself and closes it again afterwards.
        ''' </summary>
        Public Shared Function SelectTableSafe(ByVal 语句 As Object, ByVal 表名 As Object, ByVal 连接 As Object) As DataTable
            Dim 返回 As DataTable
            Dim 适配器 As OleDb.OleDbDataAdapter
            Dim 数据集 As DataSet
            Dim 表格 As DataTable
            Dim 查询 As String
            Dim 执行命令 As OleDb.OleDbCommand
            适配器 = New OleDb.OleDbDataAdapter
            数据集 = New DataSet
            表格 = New DataTable
            查询 = CStr(语句)
            执行命令 = New OleDb.OleDbCommand(查询, CType(连接, OleDb.OleDbConnection))
            Try
                适配器.SelectCommand = 执行命令
                适配器.Fill(数据集, CStr(表名))
                表格 = 数据集.Tables(CStr(表名))
                返回 = 表格
            Catch ex As Exception
                ' On any failure the full exception text is shown and the empty DataTable created
                ' above is returned. A caller therefore cannot tell an error from a query with no
                ' rows.
                MsgBox(ex.ToString)
                返回 = 表格
            End Try
            Return 返回
        End Function

        ''' <summary>
        ''' Returns True when at least one 配置基本信息 row has 手提条码 equal to the given code. The value is
        ''' bound as a parameter, and Nothing is replaced by the empty string.
        ''' </summary>
        Public Shared Function RecordExists(ByVal 条码 As Object) As Boolean
            Dim 返回 As Boolean
            Dim 语句 As String
            Dim 仓库连接 As OleDb.OleDbConnection
            Dim 执行命令 As OleDb.OleDbCommand
            Dim 读取对象 As OleDb.OleDbDataReader
            Dim ReadState As Boolean
            仓库连接 = AppCore.Settings2.Slot12.GetOleDbConnection()
            语句 = "select * from 配置基本信息 where 手提条码=?"
            执行命令 = New OleDb.OleDbCommand(语句, 仓库连接)
            执行命令.Parameters.AddWithValue("手提条码", If(CStr(条码), ""))
            读取对象 = 执行命令.ExecuteReader()
            ' ExecuteReader needs an already open connection; unlike Fill, it does not open one
            ' itself. Read only tests whether a first row exists, and the reader is closed on both
            ' branches.
            ReadState = 读取对象.Read
            If ReadState Then
                读取对象.Close()
                返回 = True
            Else
                读取对象.Close()
                返回 = False
            End If
            Return 返回
        End Function

        ''' <summary>
        ''' Looks a row up by 手提条码 and copies columns 0 to 9 by position into a SessionRecord, so
        ''' the table's column order must match these ordinals. With no match, a default
        ''' SessionRecord comes back.
        ''' </summary>
        Public Shared Function ReadDetail(ByVal last As Object) As SessionRecord
            Dim 返回 As SessionRecord
            Dim 返回函数 As SessionRecord
            Dim 语句 As String
            Dim 仓库连接 As OleDb.OleDbConnection
            Dim 执行命令 As OleDb.OleDbCommand
            Dim 读取对象 As OleDb.OleDbDataReader
            Dim ReadState As Boolean
            返回 = New SessionRecord
            仓库连接 = AppCore.Settings2.Slot12.GetOleDbConnection()
            语句 = "select * from 配置基本信息 where 手提条码=?"
            执行命令 = New OleDb.OleDbCommand(语句, 仓库连接)
            执行命令.Parameters.AddWithValue("手提条码", If(CStr(last), ""))
            读取对象 = 执行命令.ExecuteReader()
            ReadState = 读取对象.Read
            If ReadState Then
                ' This Try has no Catch. A failed conversion, such as DBNull passed to CDate or
                ' CDbl, propagates to the caller, but Finally closes the reader first.
                Try
                    返回.Id = CLng(读取对象.GetValue(0))
                    返回.CreatedAt = CDate(读取对象.GetValue(1))
                    返回.Label = CStr(读取对象.GetValue(2))
                    返回.Notes = CStr(读取对象.GetValue(3))
                    返回.Total = CDbl(读取对象.GetValue(4))
                    返回.Average = CDbl(读取对象.GetValue(5))
                    返回.Rate = CDbl(读取对象.GetValue(6))
                    返回.Title = CStr(读取对象.GetValue(7))
                    返回.Owner = CStr(读取对象.GetValue(8))
                    返回.Comment = CStr(读取对象.GetValue(9))
                Finally
                    读取对象.Close()
                End Try
                返回函数 = 返回
            Else
                读取对象.Close()
                返回函数 = 返回
            End If
            Return 返回函数
        End Function

        ''' <summary>
        ''' Inserts one row from a SessionRecord; its Id is not written. OleDb binds ? placeholders
        ''' by position, so the parameter array must follow the column list order, and the parameter
        ''' names do not affect binding. Returns True when at least one row was affected.
        ''' </summary>
        Public Shared Function InsertRecord(ByVal last As Object) As Boolean
            Dim 参数 As OleDb.OleDbParameter()
            Dim 语句 As String
            Dim 仓库连接 As OleDb.OleDbConnection
            Dim 执行命令 As OleDb.OleDbCommand
            Dim 更新行数 As Int32
            Dim True1 As Boolean
            语句 = "INSERT INTO 配置基本信息(icngtm,gicod,gibar,gipc,gidxj,girjj,gifzk,gipdg,girmk) VALUES(?,?,?,?,?,?,?,?,?)"
            参数 = {New OleDb.OleDbParameter("icngtm", OleDb.OleDbType.DBTimeStamp), New OleDb.OleDbParameter("gicod", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("gibar", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("gipc", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("gidxj", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("girjj", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("gifzk", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("gipdg", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("girmk", OleDb.OleDbType.VarChar)}
            仓库连接 = AppCore.Settings2.Slot12.GetOleDbConnection()
            执行命令 = New OleDb.OleDbCommand(语句, 仓库连接)
            True1 = (参数 IsNot Nothing)
            If True1 Then
                执行命令.Parameters.AddRange(参数)
            End If
            参数(0).Value = CType(last, SessionRecord).CreatedAt
            参数(1).Value = CType(last, SessionRecord).Label
            参数(2).Value = CType(last, SessionRecord).Notes
            参数(3).Value = CType(last, SessionRecord).Total
            参数(4).Value = CType(last, SessionRecord).Average
            参数(5).Value = CType(last, SessionRecord).Rate
            参数(6).Value = CType(last, SessionRecord).Title
            参数(7).Value = CType(last, SessionRecord).Owner
            参数(8).Value = CType(last, SessionRecord).Comment
            更新行数 = 执行命令.ExecuteNonQuery
            Return 更新行数 > 0
        End Function

        ''' <summary>
        ''' Overwrites the nine columns on every row whose gicod equals the record's Label. Because
        ''' gicod is also set from Label, the key value itself stays the same. The tenth parameter,
        ''' also bound by position, supplies the WHERE value, whatever its name.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal last As Object) As Boolean
            Dim 返回1 As Boolean
            Dim 语句 As String
            Dim 参数 As OleDb.OleDbParameter()
            Dim 仓库连接 As OleDb.OleDbConnection
            Dim 执行命令 As OleDb.OleDbCommand
            Dim 更新行数 As Int32
            Dim True1 As Boolean
            语句 = "update 配置基本信息 set icngtm=?,gicod=?,gibar=?,gipc=?,gidxj=?,girjj=?,gifzk=?,gipdg=?,girmk=? where gicod=?"
            参数 = {New OleDb.OleDbParameter("icngtm", OleDb.OleDbType.DBTimeStamp), New OleDb.OleDbParameter("gicod", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("gibar", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("gipc", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("gidxj", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("girjj", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("gifzk", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("gipdg", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("girmk", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("wgicod", OleDb.OleDbType.VarChar)}
            仓库连接 = AppCore.Settings2.Slot12.GetOleDbConnection()
            执行命令 = New OleDb.OleDbCommand(语句, 仓库连接)
            True1 = (参数 IsNot Nothing)
            If True1 Then
                执行命令.Parameters.AddRange(参数)
            End If
            参数(0).Value = CType(last, SessionRecord).CreatedAt
            参数(1).Value = CType(last, SessionRecord).Label
            参数(2).Value = CType(last, SessionRecord).Notes
            参数(3).Value = CType(last, SessionRecord).Total
            参数(4).Value = CType(last, SessionRecord).Average
            参数(5).Value = CType(last, SessionRecord).Rate
            参数(6).Value = CType(last, SessionRecord).Title
            参数(7).Value = CType(last, SessionRecord).Owner
            参数(8).Value = CType(last, SessionRecord).Comment
            参数(9).Value = CType(last, SessionRecord).Label
            更新行数 = 执行命令.ExecuteNonQuery
            返回1 = 更新行数 > 0
            Return 返回1
        End Function

        ''' <summary>
        ''' Removes every row whose gicod matches; Nothing is bound as the empty string. Returns
        ''' True when at least one row was deleted.
        ''' </summary>
        Public Shared Function DeleteRecord(ByVal icod As Object) As Boolean
            Dim 更新行数 As Int32
            Dim 语句 As String
            Dim 仓库连接 As OleDb.OleDbConnection
            Dim 执行命令 As OleDb.OleDbCommand
            语句 = "delete  from 配置基本信息 where gicod=?"
            仓库连接 = AppCore.Settings2.Slot12.GetOleDbConnection()
            执行命令 = New OleDb.OleDbCommand(语句, 仓库连接)
            执行命令.Parameters.AddWithValue("gicod", If(CStr(icod), ""))
            更新行数 = 执行命令.ExecuteNonQuery
            Return 更新行数 > 0
        End Function

        ''' <summary>
        ''' Builds a code from today's date followed by a three-digit serial. It tries serials 001
        ''' to 999 in order and returns the first one for which RecordExists reports no row. For
        ''' example, if prefix&amp;"001" and prefix&amp;"002" exist, it returns prefix&amp;"003".
        ''' Each probe is one query, so up to 999 run.
        ''' </summary>
        Public Shared Function NextAvailableCode() As String
            Dim 返回1 As String
            Dim 返回2 As String
            Dim 序列号 As Int32
            Dim 未使用 As Boolean
            返回2 = ""
            ' Now is read once, so the year, month and day parts cannot come from two different
            ' days around midnight.
            Dim 今天 As Date = Now
            返回2 = "" & 今天.Year.ToString() & Format(今天.Month, "00") & Format(今天.Day, "00")
            For 序列号 = 1 To 999
                未使用 = Not RecordExists(返回2 & Format(序列号, "000"))
                If 未使用 Then
                    返回1 = 返回2 & Format(序列号, "000")
                    Return 返回1
                End If
            Next
            返回1 = ""
            ' All 999 serials for today are taken, and the empty string tells the caller that no
            ' code is available.
            Return 返回1
        End Function
    End Class
End Namespace
