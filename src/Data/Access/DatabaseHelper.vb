Imports System.Data.OleDb

Namespace Data.Access
''' <summary>
''' Shared, stateless database helpers for the OLE DB store. Most methods get their connection from
''' AppCore.Settings2.Slot12.GetOleDbConnection and run one command. The result comes back as a
''' string array, a DataTable, a dd.AppState or a Boolean. The reader and non-query methods call
''' Execute* directly, so they need that connection to be open already. The two DataTable fillers do
''' not, because a data adapter's Fill opens a closed connection and closes it again afterwards.
''' </summary>
Friend Class DatabaseHelper
    ''' <summary>
    ''' Collects the first column (货品编号) of every row whose 货号 equals hh. cs is ByRef so the caller
    ''' sees the array this method resizes. With three matching rows cs ends with upper bound 2,
    ''' holding the three values in reader order, and the method returns True. With no match cs is
    ''' left exactly as passed in and the method returns False. A DBNull in 货品编号 makes CStr throw,
    ''' and the exception reaches the caller.
    ''' </summary>
    Public Shared Function ReadColumnsInto(ByRef cs() As String, ByVal hh As Object) As Boolean
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        ' The select list has fourteen columns, but only index 0 is read below. The single ? is
        ' bound by position, not by name.
        Dim qt As String = "SELECT 货品编号,货号,颜色,尺码,类别,规定,归类,条码,进价,售价,供货商,ISNULL(是否对外销售,True)as 是否对外销售,ISNULL(备注,''),上市时间 from 进销存商品信息 where 货号=?"
        Dim cmm As New OleDbCommand(qt, cnn)
        ' AddWithValue infers the OLE DB type from the runtime type of hh, so a number and a
        ' string of the same digits may bind differently.
        cmm.Parameters.AddWithValue("?", hh)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        ' Starting at -1 lets the first successful Read produce index 0. After n rows the upper
        ' bound is n-1.
        Dim i As Long = -1
        ' HasRows is checked before any Read so that the no-match case can return False without
        ' touching cs.
        Dim isp As Boolean = red.HasRows
        If isp Then
            While red.Read
                i += 1
                ' ReDim Preserve reallocates once per row and keeps earlier entries. Any slots the
                ' caller had beyond the final index are dropped.
                ReDim Preserve cs(i)
                cs(i) = CStr(red.GetValue(0))
            End While
            red.Close()
            Return True
        Else
            red.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns up to 500 rows of 销售查询视图, newest 上市时间 first, as a table named "kk". No parameters
    ''' are bound. Like every FillDataTable caller, it gets an empty, column-less table when the
    ''' fill fails. An empty result can therefore mean either no data or an error.
    ''' </summary>
    Public Shared Function LoadDefaultTable() As DataTable
        Dim qt As String, da As DataTable, 表名 As String
        Dim cnn As OleDbConnection
        cnn = AppCore.Settings2.Slot12.GetOleDbConnection()
        qt = "SELECT top 500 最新10条 货号,颜色,尺码,类别,规定,归类,条码,售价,供货商,是否对外销售,备注 FROM 销售查询视图 order by 上市时间 desc"
        表名 = "kk"
        ' FillDataTable opens and closes the connection itself if it is closed, so this path does
        ' not depend on the connection's state.
        da = FillDataTable(qt, 表名, cnn)
        Return da
    End Function

    ''' <summary>
    ''' Returns a one-column table of 类别名称 from 分类编码 rows whose 开关 holds the text 'True', leaving
    ''' out the row equal to name. If name matches no category, all enabled categories are returned.
    ''' </summary>
    Public Shared Function LoadTableByKey(ByVal name As Object) As DataTable
        Dim qt As String, da As DataTable, 表名 As String
        Dim cnn As OleDbConnection
        cnn = AppCore.Settings2.Slot12.GetOleDbConnection()
        ' 开关 is compared with the literal text 'True', so rows storing the flag in another form
        ' are not returned.
        qt = "SELECT 类别名称 FROM 分类编码 where 开关='True' and 类别名称<>?"
        表名 = "kk"
        ' name is bound to the only ? in the text, the one after <>.
        da = FillParameterizedTable(qt, 表名, cnn, name)
        Return da
    End Function

    ''' <summary>
    ''' Joins 进销存商品历史记录 to 进销存商品信息 on 货品编号. For each history row whose 标示ID is strictly greater than
    ''' 开始ID, it returns the product's 标示ID as 开始, the history 标示ID as 结束, and the 操作 value. With
    ''' 开始ID = 100, history rows 101 and up come back and row 100 does not. Passing the largest ID
    ''' already handled therefore returns only later rows.
    ''' </summary>
    Public Shared Function LoadFilteredTable(ByVal 开始ID As Object) As DataTable
        Dim qt As String, da As DataTable, 表名 As String
        Dim cnn As OleDbConnection
        cnn = AppCore.Settings2.Slot12.GetOleDbConnection()
        qt = "select 进销存商品信息.标示ID as 开始,进销存商品历史记录.标示ID as 结束,进销存商品历史记录.操作 as 操作 from 进销存商品历史记录 inner join 进销存商品信息 on 进销存商品历史记录.货品编号=进销存商品信息.货品编号 where 进销存商品历史记录.标示ID>?"
        表名 = "kk"
        ' A product with several matching history rows appears once per history row, because the
        ' inner join repeats it.
        da = FillParameterizedTable(qt, 表名, cnn, 开始ID)
        Return da
    End Function

    ''' <summary>
    ''' Reads only the first row of its command's result into a fresh dd.AppState. Columns 0 to 4 go
    ''' to oaa, nzs, nzz, oab and oac as Doubles. With no row the AppState comes back with its
    ''' defaults.
    ''' </summary>
    Public Shared Function FetchRecordById() As dd.AppState
        Dim na As New dd.AppState
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim qt As String = ""
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        ' Only the first row matters; any further rows are ignored and discarded when the reader
        ' closes.
        If red.Read Then
            ' Each conversion has its own Try. A DBNull, a non-numeric value or a missing column
            ' index leaves just that field at its default while the other fields still load.
            Try
                na.oaa = CDbl(red.GetValue(0))
            Catch ex As Exception
            End Try
            Try
                na.nzs = CDbl(red.GetValue(1))
            Catch ex As Exception
            End Try
            Try
                na.nzz = CDbl(red.GetValue(2))
            Catch ex As Exception
            End Try
            Try
                na.oab = CDbl(red.GetValue(3))
            Catch ex As Exception
            End Try
            Try
                na.oac = CDbl(red.GetValue(4))
            Catch ex As Exception
            End Try
        End If
        red.Close()
        Return na
    End Function

    ''' <summary>
    ''' Binds 分类 then 规格型号, matching the order of the two ? in the text, and maps the first row like
    ''' FetchRecordById. The select list has only 颜色, so only index 0 can yield a value, and only if
    ''' it converts to Double. Indexes 1 to 4 raise inside their Try blocks and leave nzs, nzz, oab
    ''' and oac at their defaults.
    ''' </summary>
    Public Shared Function FetchRecordByRange(ByVal 分类 As Object, ByVal 规格型号 As Object) As dd.AppState
        Dim na As New dd.AppState
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim qt As String = "SELECT 颜色 FROM 配置编码 where 分类=? and 规格型号=?"
        Dim cmm As New OleDbCommand(qt, cnn)
        ' Swapping these two lines would swap the values compared with 分类 and 规格型号, because OLE DB
        ' ignores the "?" names and binds in order.
        cmm.Parameters.AddWithValue("?", 分类)
        cmm.Parameters.AddWithValue("?", 规格型号)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        If red.Read Then
            Try
                na.oaa = CDbl(red.GetValue(0))
            Catch ex As Exception
            End Try
            Try
                na.nzs = CDbl(red.GetValue(1))
            Catch ex As Exception
            End Try
            Try
                na.nzz = CDbl(red.GetValue(2))
            Catch ex As Exception
            End Try
            Try
                na.oab = CDbl(red.GetValue(3))
            Catch ex As Exception
            End Try
            Try
                na.oac = CDbl(red.GetValue(4))
            Catch ex As Exception
            End Try
        End If
        red.Close()
        Return na
    End Function

    ''' <summary>
    ''' Runs a command whose text includes 货号 and maps the first row's column 0 into nzs and column
    ''' 1 into nzx as Doubles. Each conversion fails independently without aborting the other. With
    ''' no row, both fields keep their defaults.
    ''' </summary>
    Public Shared Function FetchRecordWithDetails(ByVal 货号 As Object) As dd.AppState
        Dim na As New dd.AppState
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        ' 货号 is joined into the text as its string form, not bound as a parameter, so no
        ' Parameters entries are added.
        Dim qt As String = "" & 货号
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        If red.Read Then
            Try
                na.nzs = CDbl(red.GetValue(0))
            Catch ex As Exception
            End Try
            Try
                na.nzx = CDbl(red.GetValue(1))
            Catch ex As Exception
            End Try
        End If
        red.Close()
        Return na
    End Function

    ''' <summary>
    ''' Fills a DataSet table named 表名 from the query text qt on conn and returns that table. The
    ''' arguments are typed Object and converted inside. A conn that is not an OleDbConnection
    ''' throws from CType before the Try, so the caller sees that error. Failures inside Fill are
    ''' instead turned into an empty table.
    ''' </summary>
    Public Shared Function FillDataTable(ByVal qt As Object, ByVal 表名 As Object, ByVal conn As Object) As DataTable
        Dim adp As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim table As New DataTable
        Dim 指令 As String = CStr(qt)
        ' Both casts run outside the Try, so a bad argument type is reported to the caller rather
        ' than swallowed.
        Dim sql As New OleDbCommand(指令, CType(conn, OleDbConnection))
        Try
            adp.SelectCommand = sql
            ' Fill creates the table under 表名 and the next line reads it back by that same name.
            ' The two names must match or the lookup returns Nothing.
            adp.Fill(ds, CStr(表名))
            table = ds.Tables(CStr(表名))
            Return table
        Catch ex As Exception
            Return table
        End Try
    End Function

    ''' <summary>
    ''' Same flow as FillDataTable, but with typed arguments and one value bound to the first ?. It
    ''' serves LoadTableByKey and LoadFilteredTable. Command text with more than one ? would fail in
    ''' Fill and come back as an empty table.
    ''' </summary>
    Private Shared Function FillParameterizedTable(ByVal qt As String, ByVal 表名 As String, ByVal conn As OleDbConnection, ByVal value As Object) As DataTable
        Dim adp As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim table As New DataTable
        Dim sql As New OleDbCommand(qt, conn)
        sql.Parameters.AddWithValue("?", value)
        Try
            adp.SelectCommand = sql
            adp.Fill(ds, 表名)
            table = ds.Tables(表名)
            Return table
        Catch ex As Exception
            Return table
        End Try
    End Function

    ''' <summary>
    ''' Builds command text from nine fields of a dd.AppState, in the order nzh, nzl, nzi, nzm, nzo,
    ''' nzp, nzt, nzq, nzr. It runs the text as a reader and returns True only when at least one row
    ''' comes back. The call works as an existence check; no values are read.
    ''' </summary>
    Public Shared Function UpdateRecordQuery(ByVal 码表 As Object) As Boolean
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim qt As String = ""
        ' Each CType repeats the cast. A 码表 that is not a dd.AppState throws InvalidCastException
        ' on the first one, before any database call.
        qt = qt & "" & CType(码表, dd.AppState).nzh & "" & CType(码表, dd.AppState).nzl &
            "" & CType(码表, dd.AppState).nzi & "" & CType(码表, dd.AppState).nzm &
            "" & CType(码表, dd.AppState).nzo & "" & CType(码表, dd.AppState).nzp &
            "" & CType(码表, dd.AppState).nzt & "" & CType(码表, dd.AppState).nzq &
            "" & CType(码表, dd.AppState).nzr & ""
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        ' Read returns False on an empty result, so a query that returns no rows yields False even
        ' when it ran without error.
        Dim isp As Boolean = red.Read
        red.Close()
        Return isp
    End Function

    ''' <summary>
    ''' Same existence check as UpdateRecordQuery. Here the text comes from a Startup.StartupState,
    ''' in the order Subtitle, Title, Summary, Prefix, Separator, Header, Caption, Tooltip, Hint.
    ''' </summary>
    Public Shared Function ExecuteItemQuery(ByVal 码表 As Object) As Boolean
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim qt As String = ""
        qt = qt & "" & CType(码表, Startup.StartupState).Subtitle & "" & CType(码表, Startup.StartupState).Title &
            "" & CType(码表, Startup.StartupState).Summary & "" & CType(码表, Startup.StartupState).Prefix &
            "" & CType(码表, Startup.StartupState).Separator & "" & CType(码表, Startup.StartupState).Header &
            "" & CType(码表, Startup.StartupState).Caption & "" & CType(码表, Startup.StartupState).Tooltip &
            "" & CType(码表, Startup.StartupState).Hint & ""
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        Dim isp As Boolean = red.Read
        red.Close()
        Return isp
    End Function

    ''' <summary>
    ''' Builds text from the same nine dd.AppState fields, in the same order, as UpdateRecordQuery.
    ''' It then copies the first row's 23 columns by position into a new AppState. Column 0 is a
    ''' Long into nzg. Columns 1 to 11 are strings into nzh through nzr. Column 12 is a Double into
    ''' nzs, 13 a string into nzt, 14 a Double into nzu and 15 a string into nzv. Columns 16 to 22
    ''' are Doubles into nzw through oac.
    ''' </summary>
    Public Shared Function FetchFullRecord(ByVal 码表 As Object) As dd.AppState
        Dim na As New dd.AppState
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim qt As String = ""
        qt = qt & "" & CType(码表, dd.AppState).nzh & "" & CType(码表, dd.AppState).nzl &
            "" & CType(码表, dd.AppState).nzi & "" & CType(码表, dd.AppState).nzm &
            "" & CType(码表, dd.AppState).nzo & "" & CType(码表, dd.AppState).nzp &
            "" & CType(码表, dd.AppState).nzt & "" & CType(码表, dd.AppState).nzq &
            "" & CType(码表, dd.AppState).nzr & ""
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        ' The Finally closes the reader even when a conversion throws.
        Try
        ' Unlike FetchRecordById, there is no per-field Try. A DBNull or a non-convertible value
        ' in any column aborts the whole mapping and propagates, and the partly filled AppState is
        ' never returned.
        If red.Read Then
            ' Column positions are the contract here. Reordering the query's select list shifts
            ' every field after the change.
            na.nzg = CLng(red.GetValue(0))
            na.nzh = CStr(red.GetValue(1))
            na.nzi = CStr(red.GetValue(2))
            na.nzj = CStr(red.GetValue(3))
            na.nzk = CStr(red.GetValue(4))
            na.nzl = CStr(red.GetValue(5))
            na.nzm = CStr(red.GetValue(6))
            na.nzn = CStr(red.GetValue(7))
            na.nzo = CStr(red.GetValue(8))
            na.nzp = CStr(red.GetValue(9))
            na.nzq = CStr(red.GetValue(10))
            na.nzr = CStr(red.GetValue(11))
            na.nzs = CDbl(red.GetValue(12))
            na.nzt = CStr(red.GetValue(13))
            na.nzu = CDbl(red.GetValue(14))
            na.nzv = CStr(red.GetValue(15))
            na.nzw = CDbl(red.GetValue(16))
            na.nzx = CDbl(red.GetValue(17))
            na.nzy = CDbl(red.GetValue(18))
            na.nzz = CDbl(red.GetValue(19))
            na.oaa = CDbl(red.GetValue(20))
            na.oab = CDbl(red.GetValue(21))
            na.oac = CDbl(red.GetValue(22))
        End If
        Finally
            red.Close()
        End Try
        Return na
    End Function

    ''' <summary>
    ''' Same 23-column mapping as FetchFullRecord. The text comes from a ge.OrderRecord, in the
    ''' order Suffix, Header, Prefix, Footer, Tag, Alias, Description, Message, Comment.
    ''' </summary>
    Public Shared Function FetchExtendedRecord(ByVal 码表 As Object) As dd.AppState
        Dim na As New dd.AppState
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim qt As String = ""
        ' Alias is bracketed because it is a Visual Basic keyword. Access through a dot also
        ' accepts it unbracketed, as in FetchPaymentRecord.
        qt = qt & "" & CType(码表, ge.OrderRecord).Suffix & "" & CType(码表, ge.OrderRecord).Header &
            "" & CType(码表, ge.OrderRecord).Prefix & "" & CType(码表, ge.OrderRecord).Footer &
            "" & CType(码表, ge.OrderRecord).Tag & "" & CType(码表, ge.OrderRecord).[Alias] &
            "" & CType(码表, ge.OrderRecord).Description & "" & CType(码表, ge.OrderRecord).Message &
            "" & CType(码表, ge.OrderRecord).Comment & ""
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        Try
        ' An empty result returns the default AppState; a row with a null column throws after the
        ' Finally closes the reader.
        If red.Read Then
            na.nzg = CLng(red.GetValue(0))
            na.nzh = CStr(red.GetValue(1))
            na.nzi = CStr(red.GetValue(2))
            na.nzj = CStr(red.GetValue(3))
            na.nzk = CStr(red.GetValue(4))
            na.nzl = CStr(red.GetValue(5))
            na.nzm = CStr(red.GetValue(6))
            na.nzn = CStr(red.GetValue(7))
            na.nzo = CStr(red.GetValue(8))
            na.nzp = CStr(red.GetValue(9))
            na.nzq = CStr(red.GetValue(10))
            na.nzr = CStr(red.GetValue(11))
            na.nzs = CDbl(red.GetValue(12))
            na.nzt = CStr(red.GetValue(13))
            na.nzu = CDbl(red.GetValue(14))
            na.nzv = CStr(red.GetValue(15))
            na.nzw = CDbl(red.GetValue(16))
            na.nzx = CDbl(red.GetValue(17))
            na.nzy = CDbl(red.GetValue(18))
            na.nzz = CDbl(red.GetValue(19))
            na.oaa = CDbl(red.GetValue(20))
            na.oab = CDbl(red.GetValue(21))
            na.oac = CDbl(red.GetValue(22))
        End If
        Finally
            red.Close()
        End Try
        Return na
    End Function

    ''' <summary>
    ''' Same 23-column mapping as FetchFullRecord. The text comes from a TimedRecords.TimedRecord,
    ''' in the order Region, Channel, Owner, Reference, Remarks, Summary, Tag, Details, Source.
    ''' </summary>
    Public Shared Function FetchInvoiceRecord(ByVal 码表 As Object) As dd.AppState
        Dim na As New dd.AppState
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim qt As String = ""
        qt = qt & "" & CType(码表, TimedRecords.TimedRecord).Region & "" & CType(码表, TimedRecords.TimedRecord).Channel &
            "" & CType(码表, TimedRecords.TimedRecord).Owner & "" & CType(码表, TimedRecords.TimedRecord).Reference &
            "" & CType(码表, TimedRecords.TimedRecord).Remarks & "" & CType(码表, TimedRecords.TimedRecord).Summary &
            "" & CType(码表, TimedRecords.TimedRecord).Tag & "" & CType(码表, TimedRecords.TimedRecord).Details &
            "" & CType(码表, TimedRecords.TimedRecord).Source & ""
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        Try
        ' A failed conversion stops the mapping at that column, and the exception passes out after
        ' the reader is closed.
        If red.Read Then
            na.nzg = CLng(red.GetValue(0))
            na.nzh = CStr(red.GetValue(1))
            na.nzi = CStr(red.GetValue(2))
            na.nzj = CStr(red.GetValue(3))
            na.nzk = CStr(red.GetValue(4))
            na.nzl = CStr(red.GetValue(5))
            na.nzm = CStr(red.GetValue(6))
            na.nzn = CStr(red.GetValue(7))
            na.nzo = CStr(red.GetValue(8))
            na.nzp = CStr(red.GetValue(9))
            na.nzq = CStr(red.GetValue(10))
            na.nzr = CStr(red.GetValue(11))
            na.nzs = CDbl(red.GetValue(12))
            na.nzt = CStr(red.GetValue(13))
            na.nzu = CDbl(red.GetValue(14))
            na.nzv = CStr(red.GetValue(15))
            na.nzw = CDbl(red.GetValue(16))
            na.nzx = CDbl(red.GetValue(17))
            na.nzy = CDbl(red.GetValue(18))
            na.nzz = CDbl(red.GetValue(19))
            na.oaa = CDbl(red.GetValue(20))
            na.oab = CDbl(red.GetValue(21))
            na.oac = CDbl(red.GetValue(22))
        End If
        Finally
            red.Close()
        End Try
        Return na
    End Function

    ''' <summary>
    ''' Same 23-column mapping as FetchFullRecord. The text comes from a Scheduling.TimingState, in
    ''' the order Suffix, Header, Prefix, Footer, Tag, Alias, Description, Message, Comment.
    ''' </summary>
    Public Shared Function FetchPaymentRecord(ByVal 码表 As Object) As dd.AppState
        Dim na As New dd.AppState
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim qt As String = ""
        qt = qt & "" & CType(码表, Scheduling.TimingState).Suffix & "" & CType(码表, Scheduling.TimingState).Header &
            "" & CType(码表, Scheduling.TimingState).Prefix & "" & CType(码表, Scheduling.TimingState).Footer &
            "" & CType(码表, Scheduling.TimingState).Tag & "" & CType(码表, Scheduling.TimingState).Alias &
            "" & CType(码表, Scheduling.TimingState).Description & "" & CType(码表, Scheduling.TimingState).Message &
            "" & CType(码表, Scheduling.TimingState).Comment & ""
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        Try
        ' Only the first row is mapped; later rows are discarded when the reader closes.
        If red.Read Then
            na.nzg = CLng(red.GetValue(0))
            na.nzh = CStr(red.GetValue(1))
            na.nzi = CStr(red.GetValue(2))
            na.nzj = CStr(red.GetValue(3))
            na.nzk = CStr(red.GetValue(4))
            na.nzl = CStr(red.GetValue(5))
            na.nzm = CStr(red.GetValue(6))
            na.nzn = CStr(red.GetValue(7))
            na.nzo = CStr(red.GetValue(8))
            na.nzp = CStr(red.GetValue(9))
            na.nzq = CStr(red.GetValue(10))
            na.nzr = CStr(red.GetValue(11))
            na.nzs = CDbl(red.GetValue(12))
            na.nzt = CStr(red.GetValue(13))
            na.nzu = CDbl(red.GetValue(14))
            na.nzv = CStr(red.GetValue(15))
            na.nzw = CDbl(red.GetValue(16))
            na.nzx = CDbl(red.GetValue(17))
            na.nzy = CDbl(red.GetValue(18))
            na.nzz = CDbl(red.GetValue(19))
            na.oaa = CDbl(red.GetValue(20))
            na.oab = CDbl(red.GetValue(21))
            na.oac = CDbl(red.GetValue(22))
        End If
        Finally
            red.Close()
        End Try
        Return na
    End Function

    ''' <summary>
    ''' Same 23-column mapping as FetchFullRecord. The text comes from an
    ''' App.Reporting.ReportHeader, in the order acye, Status, acyd, acyg, acyh, Source, acyp, Tag,
    ''' acyk.
    ''' </summary>
    Public Shared Function FetchAccountRecord(ByVal 码表 As Object) As dd.AppState
        Dim na As New dd.AppState
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim qt As String = ""
        qt = qt & "" & CType(码表, App.Reporting.ReportHeader).acye & "" & CType(码表, App.Reporting.ReportHeader).Status &
            "" & CType(码表, App.Reporting.ReportHeader).acyd & "" & CType(码表, App.Reporting.ReportHeader).acyg &
            "" & CType(码表, App.Reporting.ReportHeader).acyh & "" & CType(码表, App.Reporting.ReportHeader).Source &
            "" & CType(码表, App.Reporting.ReportHeader).acyp & "" & CType(码表, App.Reporting.ReportHeader).Tag &
            "" & CType(码表, App.Reporting.ReportHeader).acyk & ""
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        Try
        ' The column-to-field positions must match FetchFullRecord, since all these methods return
        ' the same dd.AppState shape.
        If red.Read Then
            na.nzg = CLng(red.GetValue(0))
            na.nzh = CStr(red.GetValue(1))
            na.nzi = CStr(red.GetValue(2))
            na.nzj = CStr(red.GetValue(3))
            na.nzk = CStr(red.GetValue(4))
            na.nzl = CStr(red.GetValue(5))
            na.nzm = CStr(red.GetValue(6))
            na.nzn = CStr(red.GetValue(7))
            na.nzo = CStr(red.GetValue(8))
            na.nzp = CStr(red.GetValue(9))
            na.nzq = CStr(red.GetValue(10))
            na.nzr = CStr(red.GetValue(11))
            na.nzs = CDbl(red.GetValue(12))
            na.nzt = CStr(red.GetValue(13))
            na.nzu = CDbl(red.GetValue(14))
            na.nzv = CStr(red.GetValue(15))
            na.nzw = CDbl(red.GetValue(16))
            na.nzx = CDbl(red.GetValue(17))
            na.nzy = CDbl(red.GetValue(18))
            na.nzz = CDbl(red.GetValue(19))
            na.oaa = CDbl(red.GetValue(20))
            na.oab = CDbl(red.GetValue(21))
            na.oac = CDbl(red.GetValue(22))
        End If
        Finally
            red.Close()
        End Try
        Return na
    End Function

    ''' <summary>
    ''' Same 23-column mapping as FetchFullRecord. The text comes from an App.Timestamps.TimeStamps,
    ''' in the order Title, Header, Caption, Footer, Note, Tag, Source, Comment, Description.
    ''' </summary>
    Public Shared Function FetchOrderLineRecord(ByVal 码表 As Object) As dd.AppState
        Dim na As New dd.AppState
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim qt As String = ""
        qt = qt & "" & CType(码表, App.Timestamps.TimeStamps).Title & "" & CType(码表, App.Timestamps.TimeStamps).Header &
            "" & CType(码表, App.Timestamps.TimeStamps).Caption & "" & CType(码表, App.Timestamps.TimeStamps).Footer &
            "" & CType(码表, App.Timestamps.TimeStamps).Note & "" & CType(码表, App.Timestamps.TimeStamps).Tag &
            "" & CType(码表, App.Timestamps.TimeStamps).Source & "" & CType(码表, App.Timestamps.TimeStamps).Comment &
            "" & CType(码表, App.Timestamps.TimeStamps).Description & ""
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        Try
        ' With no matching row nzg stays at zero and the other fields keep their defaults, so
        ' callers can check nzg only if their data never stores zero there.
        If red.Read Then
            na.nzg = CLng(red.GetValue(0))
            na.nzh = CStr(red.GetValue(1))
            na.nzi = CStr(red.GetValue(2))
            na.nzj = CStr(red.GetValue(3))
            na.nzk = CStr(red.GetValue(4))
            na.nzl = CStr(red.GetValue(5))
            na.nzm = CStr(red.GetValue(6))
            na.nzn = CStr(red.GetValue(7))
            na.nzo = CStr(red.GetValue(8))
            na.nzp = CStr(red.GetValue(9))
            na.nzq = CStr(red.GetValue(10))
            na.nzr = CStr(red.GetValue(11))
            na.nzs = CDbl(red.GetValue(12))
            na.nzt = CStr(red.GetValue(13))
            na.nzu = CDbl(red.GetValue(14))
            na.nzv = CStr(red.GetValue(15))
            na.nzw = CDbl(red.GetValue(16))
            na.nzx = CDbl(red.GetValue(17))
            na.nzy = CDbl(red.GetValue(18))
            na.nzz = CDbl(red.GetValue(19))
            na.oaa = CDbl(red.GetValue(20))
            na.oab = CDbl(red.GetValue(21))
            na.oac = CDbl(red.GetValue(22))
        End If
        Finally
            red.Close()
        End Try
        Return na
    End Function

    ''' <summary>
    ''' Same 23-column mapping as FetchFullRecord. The text comes from the same nine
    ''' Startup.StartupState fields, in the same order, as ExecuteItemQuery.
    ''' </summary>
    Public Shared Function FetchItemRecord(ByVal 码表 As Object) As dd.AppState
        Dim na As New dd.AppState
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim qt As String = ""
        qt = qt & "" & CType(码表, Startup.StartupState).Subtitle & "" & CType(码表, Startup.StartupState).Title &
            "" & CType(码表, Startup.StartupState).Summary & "" & CType(码表, Startup.StartupState).Prefix &
            "" & CType(码表, Startup.StartupState).Separator & "" & CType(码表, Startup.StartupState).Header &
            "" & CType(码表, Startup.StartupState).Caption & "" & CType(码表, Startup.StartupState).Tooltip &
            "" & CType(码表, Startup.StartupState).Hint & ""
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim red As OleDbDataReader = cmm.ExecuteReader
        Try
        ' A null in any of the 23 columns makes the matching CStr or CDbl throw, so every column
        ' must hold a value for this call to succeed.
        If red.Read Then
            na.nzg = CLng(red.GetValue(0))
            na.nzh = CStr(red.GetValue(1))
            na.nzi = CStr(red.GetValue(2))
            na.nzj = CStr(red.GetValue(3))
            na.nzk = CStr(red.GetValue(4))
            na.nzl = CStr(red.GetValue(5))
            na.nzm = CStr(red.GetValue(6))
            na.nzn = CStr(red.GetValue(7))
            na.nzo = CStr(red.GetValue(8))
            na.nzp = CStr(red.GetValue(9))
            na.nzq = CStr(red.GetValue(10))
            na.nzr = CStr(red.GetValue(11))
            na.nzs = CDbl(red.GetValue(12))
            na.nzt = CStr(red.GetValue(13))
            na.nzu = CDbl(red.GetValue(14))
            na.nzv = CStr(red.GetValue(15))
            na.nzw = CDbl(red.GetValue(16))
            na.nzx = CDbl(red.GetValue(17))
            na.nzy = CDbl(red.GetValue(18))
            na.nzz = CDbl(red.GetValue(19))
            na.oaa = CDbl(red.GetValue(20))
            na.oab = CDbl(red.GetValue(21))
            na.oac = CDbl(red.GetValue(22))
        End If
        Finally
            red.Close()
        End Try
        Return na
    End Function

    ''' <summary>
    ''' Binds 22 unnamed positional parameters from a dd.AppState and reports success when at least
    ''' one row is affected. The values follow the field order of columns 1 to 22 in
    ''' FetchFullRecord, leaving out nzg. That is eleven VarChar strings nzh to nzr, Decimal nzs,
    ''' VarChar nzt, Decimal nzu, VarChar nzv, then Decimals nzw to oac.
    ''' </summary>
    Public Shared Function InsertRecordCommand(ByVal 码表 As Object) As Boolean
        Dim qt As String = ""
        Dim pr As OleDbParameter() = New OleDbParameter() {New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal)}
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim isp As Boolean = pr IsNot Nothing
        If isp Then
            ' Setting Value after AddRange still reaches the command, because the collection holds
            ' these same parameter objects.
            cmm.Parameters.AddRange(pr)
        End If
        ' Array index decides binding order. pr(0) fills the first ?, so moving a line without
        ' moving its ? in the text misplaces the value.
        pr(0).Value = CType(码表, dd.AppState).nzh
        pr(1).Value = CType(码表, dd.AppState).nzi
        pr(2).Value = CType(码表, dd.AppState).nzj
        pr(3).Value = CType(码表, dd.AppState).nzk
        pr(4).Value = CType(码表, dd.AppState).nzl
        pr(5).Value = CType(码表, dd.AppState).nzm
        pr(6).Value = CType(码表, dd.AppState).nzn
        pr(7).Value = CType(码表, dd.AppState).nzo
        pr(8).Value = CType(码表, dd.AppState).nzp
        pr(9).Value = CType(码表, dd.AppState).nzq
        pr(10).Value = CType(码表, dd.AppState).nzr
        pr(11).Value = CType(码表, dd.AppState).nzs
        pr(12).Value = CType(码表, dd.AppState).nzt
        pr(13).Value = CType(码表, dd.AppState).nzu
        pr(14).Value = CType(码表, dd.AppState).nzv
        pr(15).Value = CType(码表, dd.AppState).nzw
        pr(16).Value = CType(码表, dd.AppState).nzx
        pr(17).Value = CType(码表, dd.AppState).nzy
        pr(18).Value = CType(码表, dd.AppState).nzz
        pr(19).Value = CType(码表, dd.AppState).oaa
        pr(20).Value = CType(码表, dd.AppState).oab
        pr(21).Value = CType(码表, dd.AppState).oac
        ' ExecuteNonQuery returns the affected row count. A statement that changes nothing, or
        ' that the provider reports as -1, yields False.
        Return cmm.ExecuteNonQuery > 0
    End Function

    ''' <summary>
    ''' Combines command text built from nine dd.AppState fields, in the same order as
    ''' UpdateRecordQuery, with the same 22 typed parameters as InsertRecordCommand. It returns True
    ''' when at least one row is affected. The ? placeholders in the text must appear in the
    ''' parameter order nzh through oac.
    ''' </summary>
    Public Shared Function UpdateRecordCommand(ByVal 码表 As Object) As Boolean
        Dim qt As String = ""
        qt = qt & "" & CType(码表, dd.AppState).nzh & "" & CType(码表, dd.AppState).nzl &
            "" & CType(码表, dd.AppState).nzi & "" & CType(码表, dd.AppState).nzm &
            "" & CType(码表, dd.AppState).nzo & "" & CType(码表, dd.AppState).nzp &
            "" & CType(码表, dd.AppState).nzt & "" & CType(码表, dd.AppState).nzq &
            "" & CType(码表, dd.AppState).nzr & ""
        Dim pr As OleDbParameter() = New OleDbParameter() {New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal)}
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim isp As Boolean = pr IsNot Nothing
        If isp Then
            cmm.Parameters.AddRange(pr)
        End If
        ' The same values feed both the text and the parameters here (nzh, nzi, nzl and others),
        ' so a change to one of those fields affects both.
        pr(0).Value = CType(码表, dd.AppState).nzh
        pr(1).Value = CType(码表, dd.AppState).nzi
        pr(2).Value = CType(码表, dd.AppState).nzj
        pr(3).Value = CType(码表, dd.AppState).nzk
        pr(4).Value = CType(码表, dd.AppState).nzl
        pr(5).Value = CType(码表, dd.AppState).nzm
        pr(6).Value = CType(码表, dd.AppState).nzn
        pr(7).Value = CType(码表, dd.AppState).nzo
        pr(8).Value = CType(码表, dd.AppState).nzp
        pr(9).Value = CType(码表, dd.AppState).nzq
        pr(10).Value = CType(码表, dd.AppState).nzr
        pr(11).Value = CType(码表, dd.AppState).nzs
        pr(12).Value = CType(码表, dd.AppState).nzt
        pr(13).Value = CType(码表, dd.AppState).nzu
        pr(14).Value = CType(码表, dd.AppState).nzv
        pr(15).Value = CType(码表, dd.AppState).nzw
        pr(16).Value = CType(码表, dd.AppState).nzx
        pr(17).Value = CType(码表, dd.AppState).nzy
        pr(18).Value = CType(码表, dd.AppState).nzz
        pr(19).Value = CType(码表, dd.AppState).oaa
        pr(20).Value = CType(码表, dd.AppState).oab
        pr(21).Value = CType(码表, dd.AppState).oac
        Return cmm.ExecuteNonQuery > 0
    End Function

    ''' <summary>
    ''' Builds text from the nine Startup.StartupState fields used by ExecuteItemQuery. It binds
    ''' four positional parameters: Width as Decimal, Tag as VarChar, Offset as Decimal and Height
    ''' as Decimal, in that order. It returns True when a row is affected.
    ''' </summary>
    Public Shared Function InsertItemCommand(ByVal 码表 As Object) As Boolean
        Dim qt As String = ""
        qt = qt & "" & CType(码表, Startup.StartupState).Subtitle & "" & CType(码表, Startup.StartupState).Title &
            "" & CType(码表, Startup.StartupState).Summary & "" & CType(码表, Startup.StartupState).Prefix &
            "" & CType(码表, Startup.StartupState).Separator & "" & CType(码表, Startup.StartupState).Header &
            "" & CType(码表, Startup.StartupState).Caption & "" & CType(码表, Startup.StartupState).Tooltip &
            "" & CType(码表, Startup.StartupState).Hint & ""
        Dim pr As OleDbParameter() = New OleDbParameter() {New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.VarChar),
                                                           New OleDbParameter("", OleDbType.Decimal),
                                                           New OleDbParameter("", OleDbType.Decimal)}
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim isp As Boolean = pr IsNot Nothing
        If isp Then
            cmm.Parameters.AddRange(pr)
        End If
        ' The declared OleDbType of each parameter must agree with the value assigned, so pr(1)
        ' expects Tag as text while the others expect numbers.
        pr(0).Value = CType(码表, Startup.StartupState).Width
        pr(1).Value = CType(码表, Startup.StartupState).Tag
        pr(2).Value = CType(码表, Startup.StartupState).Offset
        pr(3).Value = CType(码表, Startup.StartupState).Height
        Return cmm.ExecuteNonQuery > 0
    End Function

    ''' <summary>
    ''' Builds text from the same nine dd.AppState fields as UpdateRecordQuery and binds a single
    ''' Decimal parameter holding nzs. It reports whether any row was affected.
    ''' </summary>
    Public Shared Function InsertAmountCommand(ByVal 码表 As Object) As Boolean
        Dim qt As String = ""
        qt = qt & "" & CType(码表, dd.AppState).nzh & "" & CType(码表, dd.AppState).nzl &
            "" & CType(码表, dd.AppState).nzi & "" & CType(码表, dd.AppState).nzm &
            "" & CType(码表, dd.AppState).nzo & "" & CType(码表, dd.AppState).nzp &
            "" & CType(码表, dd.AppState).nzt & "" & CType(码表, dd.AppState).nzq &
            "" & CType(码表, dd.AppState).nzr & ""
        Dim pr As OleDbParameter() = New OleDbParameter() {New OleDbParameter("", OleDbType.Decimal)}
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim cmm As New OleDbCommand(qt, cnn)
        Dim isp As Boolean = pr IsNot Nothing
        If isp Then
            cmm.Parameters.AddRange(pr)
        End If
        pr(0).Value = CType(码表, dd.AppState).nzs
        Return cmm.ExecuteNonQuery > 0
    End Function

    ''' <summary>
    ''' Runs text built from the same nine dd.AppState fields with ExecuteNonQuery and no
    ''' parameters. It returns True only when the provider reports at least one affected row. The
    ''' result reflects affected rows, not whether a query would yield rows.
    ''' </summary>
    Public Shared Function CommandHasRows(ByVal 码表 As Object) As Boolean
        Dim qt As String = ""
        qt = qt & "" & CType(码表, dd.AppState).nzh & "" & CType(码表, dd.AppState).nzl &
            "" & CType(码表, dd.AppState).nzi & "" & CType(码表, dd.AppState).nzm &
            "" & CType(码表, dd.AppState).nzo & "" & CType(码表, dd.AppState).nzp &
            "" & CType(码表, dd.AppState).nzt & "" & CType(码表, dd.AppState).nzq &
            "" & CType(码表, dd.AppState).nzr & ""
        Dim cnn As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim cmm As New OleDbCommand(qt, cnn)
        Return cmm.ExecuteNonQuery > 0
    End Function

End Class
End Namespace
