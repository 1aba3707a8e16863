Imports System.Data.OleDb
Imports Localization

Namespace DataAccess4
    ''' <summary>
    ''' Shared helpers that read and write records over the OleDb connection returned by
    ''' AppCore.Settings2.Slot12; no instance state is kept, and each method fetches the connection
    ''' again for itself.
    ''' </summary>
    Friend Class DataGateway

        ''' <summary>
        ''' Both arguments must be DateTimePicker controls, or the CType casts throw
        ''' InvalidCastException. Their values are formatted with the same resource format string
        ''' and spliced between resource fragments to build the command text.
        ''' </summary>
        Public Shared Function QueryTable(开始日期 As Object, 结束日期 As Object) As DataTable
            Dim 数据表 As DataTable
            Dim 表名, 命令 As String
            Dim 连接 As OleDbConnection
            连接 = AppCore.Settings2.Slot12.GetOleDbConnection()
            命令 = ResourceStrings.agff(42810) & Format(CType(开始日期, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(22978) & Format(CType(结束日期, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(20008)
            表名 = ResourceStrings.agff(14320)
            数据表 = FillTable(命令, 表名, 连接)
            Return 数据表
        End Function

        ''' <summary>
        ''' Same date-range query as QueryTable, but 条件 is converted with CStr and inserted as-is
        ''' ahead of the date range. Both methods use the same result table name, so callers can
        ''' read either result the same way.
        ''' </summary>
        Public Shared Function QueryTableFiltered(开始日期 As Object, 结束日期 As Object, 条件 As Object) As DataTable
            Dim 数据表 As DataTable
            Dim 表名, 命令 As String
            Dim 连接 As OleDbConnection
            连接 = AppCore.Settings2.Slot12.GetOleDbConnection()
            命令 = ResourceStrings.agff(42946) & CStr(条件) & ResourceStrings.agff(43054) & Format(CType(开始日期, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(22978) & Format(CType(结束日期, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(20008)
            表名 = ResourceStrings.agff(14320)
            数据表 = FillTable(命令, 表名, 连接)
            Return 数据表
        End Function

        ''' <summary>
        ''' The adapter's Fill opens the connection if it is closed, then fills a new DataSet under
        ''' 表名. That named table is returned, so the name passed here must match the one used for
        ''' the lookup.
        ''' </summary>
        Public Shared Function FillTable(命令文本 As Object, 表名 As Object, 连接 As Object) As DataTable
            Dim 适配器 As New OleDbDataAdapter
            Dim 数据集 As New DataSet
            Dim 数据表 As New DataTable
            Dim 命令 As String = CStr(命令文本)
            Dim 命令对象 As New OleDbCommand(命令, CType(连接, OleDbConnection))
            Try
                适配器.SelectCommand = 命令对象
                适配器.Fill(数据集, CStr(表名))
                数据表 = 数据集.Tables(CStr(表名))
                Return 数据表
            Catch ex As Exception
                Return 数据表
            End Try
        End Function

        ''' <summary>
        ''' Only reports whether at least one row comes back; the row's columns are never read.
        ''' ExecuteReader requires the connection from GetOleDbConnection to already be open.
        ''' </summary>
        Public Shared Function RecordExists(编号 As Object) As Boolean
            Dim 连接 As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
            ' Single quotes are doubled before the id is embedded, so an id such as A'B goes into
            ' the command as A''B.
            Dim 命令 As String = ResourceStrings.agff(43088) & Replace(CStr(编号), "'", "''") & ResourceStrings.agff(7972)
            Dim 命令对象 As New OleDbCommand(命令, 连接)
            Dim 读取器 As OleDbDataReader = 命令对象.ExecuteReader()
            If 读取器.Read() Then
                读取器.Close()
                Return True
            Else
                读取器.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Fields are read by column position 0 to 7, so the command text's column order must match
        ''' Id, RecordDate, Code, Amount1, Amount2, Text1, Text2, Text3.
        ''' </summary>
        Public Shared Function ReadRecord(编号 As Object) As db.FileRecord
            Dim 记录 As New db.FileRecord
            Dim 连接 As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
            Dim 命令 As String = ResourceStrings.agff(43162) & Replace(CStr(编号), "'", "''") & ResourceStrings.agff(7972)
            Dim 命令对象 As New OleDbCommand(命令, 连接)
            Dim 读取器 As OleDbDataReader = 命令对象.ExecuteReader()
            Try
            ' When no row matches, the FileRecord is returned with its default field values. A
            ' DBNull in any column makes the matching CLng, CDate, CDbl or CStr throw, and the
            ' Finally block still closes the reader.
            If 读取器.Read() Then
                记录.Id = CLng(读取器.GetValue(0))
                记录.RecordDate = CDate(读取器.GetValue(1))
                记录.Code = CStr(读取器.GetValue(2))
                记录.Amount1 = CDbl(读取器.GetValue(3))
                记录.Amount2 = CDbl(读取器.GetValue(4))
                记录.Text1 = CStr(读取器.GetValue(5))
                记录.Text2 = CStr(读取器.GetValue(6))
                记录.Text3 = CStr(读取器.GetValue(7))
                读取器.Close()
                Return 记录
            Else
                读取器.Close()
                Return 记录
            End If
            Finally
                读取器.Close()
            End Try
        End Function

        ''' <summary>
        ''' Binds seven fields; Id is never bound. OleDb parameters are positional, so the array
        ''' order must match the placeholder order in the command text, whatever the parameter names
        ''' are.
        ''' </summary>
        Public Shared Function InsertRecord(数据 As Object) As Boolean
            Dim 记录 As db.FileRecord = CType(数据, db.FileRecord)
            Dim 命令 As String = ResourceStrings.agff(43296)
            Dim 参数 As OleDbParameter() = {New OleDbParameter(ResourceStrings.agff(42268), OleDbType.DBTimeStamp), New OleDbParameter(ResourceStrings.agff(42282), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(42330), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(42340), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(42354), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22254), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(42368), OleDbType.VarChar)}
            Dim 连接 As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
            Dim 命令对象 As New OleDbCommand(命令, 连接)
            If 参数 IsNot Nothing Then
                命令对象.Parameters.AddRange(参数)
            End If
            参数(0).Value = 记录.RecordDate
            参数(1).Value = 记录.Code
            参数(2).Value = 记录.Amount1
            参数(3).Value = 记录.Amount2
            参数(4).Value = 记录.Text1
            参数(5).Value = 记录.Text2
            参数(6).Value = 记录.Text3
            ' True when the command reports at least one affected row.
            If 命令对象.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Uses the same seven positional parameters as InsertRecord. Code is both embedded in the
        ''' command text, with quotes doubled, and bound as parameter 1.
        ''' </summary>
        Public Shared Function UpdateRecord(数据 As Object) As Boolean
            Dim 记录 As db.FileRecord = CType(数据, db.FileRecord)
            Dim 命令 As String = ResourceStrings.agff(43490) & Replace(记录.Code, "'", "''") & ResourceStrings.agff(7972)
            Dim 参数 As OleDbParameter() = {New OleDbParameter(ResourceStrings.agff(42268), OleDbType.DBTimeStamp), New OleDbParameter(ResourceStrings.agff(42282), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(42330), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(42340), OleDbType.Decimal), New OleDbParameter(ResourceStrings.agff(42354), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(22254), OleDbType.VarChar), New OleDbParameter(ResourceStrings.agff(42368), OleDbType.VarChar)}
            Dim 连接 As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
            Dim 命令对象 As New OleDbCommand(命令, 连接)
            If 参数 IsNot Nothing Then
                命令对象.Parameters.AddRange(参数)
            End If
            参数(0).Value = 记录.RecordDate
            参数(1).Value = 记录.Code
            参数(2).Value = 记录.Amount1
            参数(3).Value = 记录.Amount2
            参数(4).Value = 记录.Text1
            参数(5).Value = 记录.Text2
            参数(6).Value = 记录.Text3
            If 命令对象.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Returns False when no row matches the quoted id, and True when at least one row is
        ''' removed.
        ''' </summary>
        Public Shared Function DeleteRecord(编号 As Object) As Boolean
            Dim 命令 As String = ResourceStrings.agff(43696) & Replace(CStr(编号), "'", "''") & ResourceStrings.agff(7972)
            Dim 连接 As OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
            Dim 命令对象 As New OleDbCommand(命令, 连接)
            If 命令对象.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Builds a prefix from a resource string plus today's year, month and day, then appends
        ''' sequence numbers 1 to 999. Each candidate costs one RecordExists query.
        ''' </summary>
        Public Shared Function GenerateUniqueCode() As String
            Dim 结果 As String
            Dim 前缀 As String = ""
            Dim 今天 As Date = Now
            前缀 = ResourceStrings.agff(43764) & 今天.Year.ToString() & Format(今天.Month, ResourceStrings.agff(43774)) & Format(今天.Day, ResourceStrings.agff(43774))
            ' The first free number wins. For example, if the codes for 1, 2 and 3 already exist,
            ' the method returns the prefix with 4 formatted after it.
            For 序号 As Integer = 1 To 999
                If Not RecordExists(前缀 & Format(序号, ResourceStrings.agff(43782))) Then
                    结果 = 前缀 & Format(序号, ResourceStrings.agff(43782))
                    Return 结果
                End If
            Next
            结果 = ""
            Return 结果
        End Function

    End Class
End Namespace
