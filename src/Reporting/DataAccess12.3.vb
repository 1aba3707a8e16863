' Reads and writes single records over the OleDb connection from AppCore.Settings2.Slot12. SQL is
' built in one of two ways: a quote-escaped key is concatenated into resource or literal text, or
' values are bound positionally to parameters. Lookups run a reader or non-query and report
' whether a record exists or return a filled TimestampCache. The insert, update and save methods
' copy fields from a TimestampCache or SessionRecord into parameter arrays in a fixed order.
' NextSequenceNumber calls RecordExists repeatedly to find today's first free number.
Imports System.Data.OleDb
Imports Clock
Imports Localization
Imports Timekeeping

Namespace Reporting
Partial Friend Class DataAccess12

    ''' <summary>
    ''' Startup initialization is called before the instance is registered, and each construction
    ''' runs both steps in that order.
    ''' </summary>
    Public Sub New()
        InitializeStartup()
        RegisterInstance(Me)
    End Sub

    ''' <summary>
    ''' 检测记录是否存在
    ''' </summary>
    Public Shared Function RecordExists(ByVal key As Object) As Boolean
        ' Queries 部门分配 for rows whose 员工 equals the key. Any row makes the result True, and the
        ' reader is closed on both paths before returning.
        Dim found As Boolean
        Dim conn As OleDbConnection = CType(AppCore.Settings2.Slot12.GetOleDbConnection(), OleDbConnection)
        Dim sql As String
        ' Single quotes are doubled so the key stays inside the literal; for example O'Brien is
        ' sent as 'O''Brien'.
        sql = "select * from 部门分配 where 员工 = '" + Replace(CStr(key), "'", "''") + "' "
        Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        Dim rows As Boolean = dr.Read
        If rows = False Then
            dr.Close()
            found = False
        Else
            dr.Close()
            found = True
        End If
        Return found
    End Function

    ''' <summary>
    ''' Reads the first matching row into a TimestampCache. If no row matches, the same new
    ''' TimestampCache is returned with its fields at their defaults, so the result is a non-null
    ''' object either way.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal key As Object) As TimestampCache
        Dim result As TimestampCache
        Dim record As TimestampCache = New TimestampCache()
        Dim conn As OleDbConnection = CType(AppCore.Settings2.Slot12.GetOleDbConnection(), OleDbConnection)
        ' The resource string supplies the statement text before the key, and the key is
        ' quote-escaped as in RecordExists and followed by a closing quote.
        Dim sql As String = ResourceStrings.GetString(79346) + Replace(CStr(key), "'", "''") + "' "
        Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        Try
        Dim rows As Boolean = dr.Read
        If rows Then
            ' Columns are read by ordinal, so the query's column order must match: 0 to BaseTicks,
            ' 1 to CurrentDate, and so on up to 9 to Suffix.
            record.BaseTicks = CLng(dr.GetValue(0))
            record.CurrentDate = CDate(dr.GetValue(1))
            record.FirstText = CStr(dr.GetValue(2))
            record.SecondText = CStr(dr.GetValue(3))
            record.Amount = CDbl(dr.GetValue(4))
            record.Weight = CDbl(dr.GetValue(5))
            record.Label = CStr(dr.GetValue(6))
            record.StartedAt = CDate(dr.GetValue(7))
            record.Prefix = CStr(dr.GetValue(8))
            record.Suffix = CStr(dr.GetValue(9))
            dr.Close()
            result = record
        Else
            dr.Close()
            result = record
        End If
        Finally
            ' The Finally closes the reader even when a conversion of a column value throws.
            dr.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Binds nine values from a TimestampCache to the resource insert statement, and returns True
    ''' when at least one row is affected.
    ''' </summary>
    Public Shared Function InsertRecord(ByVal item As Object) As Boolean
        Dim sql As String = ResourceStrings.GetString(79504)
        ' OleDb binds parameters by position rather than by name, so this array's order must match
        ' the placeholder order in the SQL text. BaseTicks is not among the bound values.
        Dim parameters As OleDbParameter() = New OleDbParameter() { _
            New OleDbParameter(ResourceStrings.GetString(73650), OleDbType.DBTimeStamp), _
            New OleDbParameter(ResourceStrings.GetString(42282), OleDbType.VarChar), _
            New OleDbParameter(ResourceStrings.GetString(73664), OleDbType.VarChar), _
            New OleDbParameter(ResourceStrings.GetString(42330), OleDbType.Decimal), _
            New OleDbParameter(ResourceStrings.GetString(78384), OleDbType.Decimal), _
            New OleDbParameter(ResourceStrings.GetString(79748), OleDbType.VarChar), _
            New OleDbParameter(ResourceStrings.GetString(78358), OleDbType.DBTimeStamp), _
            New OleDbParameter(ResourceStrings.GetString(78342), OleDbType.VarChar), _
            New OleDbParameter(ResourceStrings.GetString(42368), OleDbType.VarChar)}
        Dim conn As OleDbConnection = CType(AppCore.Settings2.Slot12.GetOleDbConnection(), OleDbConnection)
        Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
        ' The array has just been created, so this test is always true and all parameters are
        ' attached.
        Dim hasParameters As Boolean = parameters IsNot Nothing
        If hasParameters Then
            cmd.Parameters.AddRange(parameters)
        End If
        ' Values are set after AddRange on the same parameter objects the command holds, so they
        ' reach the query. An item that is not a TimestampCache throws InvalidCastException here.
        Dim record As TimestampCache = CType(item, TimestampCache)
        parameters(0).Value = record.CurrentDate
        parameters(1).Value = record.FirstText
        parameters(2).Value = record.SecondText
        parameters(3).Value = record.Amount
        parameters(4).Value = record.Weight
        parameters(5).Value = record.Label
        parameters(6).Value = record.StartedAt
        parameters(7).Value = record.Prefix
        parameters(8).Value = record.Suffix
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Binds the same nine parameters, in the same order and from the same fields, as InsertRecord;
    ''' only the resource statement text differs.
    ''' </summary>
    Public Shared Function UpdateRecord(ByVal item As Object) As Boolean
        Dim sql As String = ResourceStrings.GetString(79762)
        Dim parameters As OleDbParameter() = New OleDbParameter() { _
            New OleDbParameter(ResourceStrings.GetString(73650), OleDbType.DBTimeStamp), _
            New OleDbParameter(ResourceStrings.GetString(42282), OleDbType.VarChar), _
            New OleDbParameter(ResourceStrings.GetString(73664), OleDbType.VarChar), _
            New OleDbParameter(ResourceStrings.GetString(42330), OleDbType.Decimal), _
            New OleDbParameter(ResourceStrings.GetString(78384), OleDbType.Decimal), _
            New OleDbParameter(ResourceStrings.GetString(79748), OleDbType.VarChar), _
            New OleDbParameter(ResourceStrings.GetString(78358), OleDbType.DBTimeStamp), _
            New OleDbParameter(ResourceStrings.GetString(78342), OleDbType.VarChar), _
            New OleDbParameter(ResourceStrings.GetString(42368), OleDbType.VarChar)}
        Dim conn As OleDbConnection = CType(AppCore.Settings2.Slot12.GetOleDbConnection(), OleDbConnection)
        Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
        Dim hasParameters As Boolean = parameters IsNot Nothing
        If hasParameters Then
            cmd.Parameters.AddRange(parameters)
        End If
        Dim record As TimestampCache = CType(item, TimestampCache)
        parameters(0).Value = record.CurrentDate
        parameters(1).Value = record.FirstText
        parameters(2).Value = record.SecondText
        parameters(3).Value = record.Amount
        parameters(4).Value = record.Weight
        parameters(5).Value = record.Label
        parameters(6).Value = record.StartedAt
        parameters(7).Value = record.Prefix
        parameters(8).Value = record.Suffix
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Writes a SessionRecord using four positional parameters. The first value is a fixed resource
    ''' string rather than a record field, and the rest come from Timestamp, Label and Remark.
    ''' </summary>
    Public Shared Function SaveItem(ByVal item As Object) As Boolean
        Dim sql As String = ResourceStrings.GetString(80014)
        ' These four parameter names are the last four used by InsertRecord, paired here with
        ' different source fields.
        Dim parameters As OleDbParameter() = New OleDbParameter() { _
            New OleDbParameter(ResourceStrings.GetString(79748), OleDbType.VarChar), _
            New OleDbParameter(ResourceStrings.GetString(78358), OleDbType.DBTimeStamp), _
            New OleDbParameter(ResourceStrings.GetString(78342), OleDbType.VarChar), _
            New OleDbParameter(ResourceStrings.GetString(42368), OleDbType.VarChar)}
        Dim conn As OleDbConnection = CType(AppCore.Settings2.Slot12.GetOleDbConnection(), OleDbConnection)
        Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
        Dim hasParameters As Boolean = parameters IsNot Nothing
        If hasParameters Then
            cmd.Parameters.AddRange(parameters)
        End If
        Dim record As SessionRecord = CType(item, SessionRecord)
        parameters(0).Value = ResourceStrings.GetString(20648)
        parameters(1).Value = record.Timestamp
        parameters(2).Value = record.Label
        parameters(3).Value = record.Remark
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Runs the resource statement with the quote-escaped key as a non-query, and returns True only
    ''' when the reported affected-row count is above zero.
    ''' </summary>
    Public Shared Function RowExists(ByVal key As Object) As Boolean
        Dim sql As String = ResourceStrings.GetString(80176) + Replace(CStr(key), "'", "''") + "' "
        Dim conn As OleDbConnection = CType(AppCore.Settings2.Slot12.GetOleDbConnection(), OleDbConnection)
        Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Builds a prefix from a resource string plus today's year, month and day. It appends 1 to
    ''' 999, formatted with a resource format, and returns the first candidate that RecordExists
    ''' does not find.
    ''' </summary>
    Public Shared Function NextSequenceNumber() As String
        Dim number As String
        Dim prefix As String = ""
        ' Now is read once, so every candidate shares the same date even if the loop runs past
        ' midnight.
        Dim today As Date = Now
        prefix = ResourceStrings.GetString(78970) + today.Year.ToString() + Format(today.Month, ResourceStrings.GetString(43774)) + Format(today.Day, ResourceStrings.GetString(43774))
        ' Each candidate costs one query. For example, if numbers 1 and 2 exist and 3 does not,
        ' the third lookup returns False and the candidate ending in 3 is returned.
        For i As Integer = 1 To 999
            If Not RecordExists(prefix + Format(i, ResourceStrings.GetString(43782))) Then
                number = prefix + Format(i, ResourceStrings.GetString(43782))
                Return number
            End If
        Next
        ' When all 999 candidates for the day already exist, an empty string is returned instead
        ' of a number.
        number = ""
        Return number
    End Function

    ''' <summary>
    ''' Forwards to AppHost2.StartupHelper.Initialize, and runs on every construction, not only the
    ''' first.
    ''' </summary>
    Friend Shared Sub InitializeStartup()
        AppHost2.StartupHelper.Initialize()
    End Sub
End Class
End Namespace
