' Static helpers that run one SQL statement each over OleDb, with most of them getting their
' connection from AppCore.Settings2.Slot12.GetOleDbConnection. The two table queries build SQL
' text and pass it to FillDataTable, which fills a DataSet and returns the named table. The clkh
' methods look up, read, insert, update and delete rows keyed by khmc through positional ?
' parameters, moving values between columns and an App.Timing2.SessionInfo. GenerateUniqueCode
' calls HasRecord once per candidate until it finds an unused value.
Namespace DataAccess6
Class QueryHelper
#Region "common"
    ''' <summary>
    ''' Both arguments must be DateTimePicker instances, or DirectCast throws InvalidCastException.
    ''' AND binds before OR, so a row is kept when its sale type passes the bracketed test and its
    ''' khdm starts with the first picker's formatted value, or when its khmc equals the second
    ''' picker's formatted value on its own.
    ''' </summary>
    Public Shared Function GetTableBetweenDates(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
        Dim connection As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim sql As String
        sql = "select * from xsdsk inner join daysk on xsdsk.xsdno=daysk.xsdno where (saletype='赊销' or saletype like '%加盟%') and xsdsk.khdm like '" & Format(DirectCast(startPicker, DateTimePicker).Value, "") & "%' or khmc='" & Format(DirectCast(endPicker, DateTimePicker).Value, "") & "' order by xsdsk.khdm "
        Dim tableName As String = "mytable"
        Dim result As DataTable = FillDataTable(sql, tableName, connection)
        Return result
    End Function
    ''' <summary>
    ''' The sale type is escaped by doubling single quotes before it goes into the literal. The
    ''' whole condition is in parentheses, and BETWEEN includes both ends, so khdm runs from the
    ''' start picker's formatted value to the end picker's.
    ''' </summary>
    Public Shared Function GetFilteredTable(ByVal startPicker As Object, ByVal endPicker As Object, ByVal saleType As Object) As DataTable
        Dim connection As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim sql As String
        sql = "select * from xsdsk inner join daysk on xsdsk.xsdno=daysk.xsdno where (saletype='" & Replace(DirectCast(saleType, String), "'", "''") & "' and xsdsk.khdm between '" & Format(DirectCast(startPicker, DateTimePicker).Value, "") & "' and '" & Format(DirectCast(endPicker, DateTimePicker).Value, "") & "') order by xsdsk.khdm "
        Dim tableName As String = "mytable"
        Dim result As DataTable = FillDataTable(sql, tableName, connection)
        Return result
    End Function
    ''' <summary>
    ''' Expects sql and tableName as strings and connection as an OleDbConnection. Fill opens a
    ''' closed connection for the fill and closes it again afterwards. Any exception is swallowed
    ''' and a new empty DataTable is returned, so a failed query looks the same to the caller as one
    ''' with no rows.
    ''' </summary>
    Public Shared Function FillDataTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
        Dim adapter As New OleDb.OleDbDataAdapter()
        Dim ds As New DataSet()
        Dim dt As New DataTable
        Dim commandText As String = DirectCast(sql, String)
        Dim command As New OleDb.OleDbCommand(commandText, DirectCast(connection, OleDb.OleDbConnection))
        Try
            adapter.SelectCommand = command
            adapter.Fill(ds, DirectCast(tableName, String))
            dt = ds.Tables(DirectCast(tableName, String))
            Return dt
        Catch ex As Exception
            Return dt
        End Try
    End Function
    ''' <summary>
    ''' Returns True as soon as one matching row exists and never reads its contents. A null name is
    ''' sent as an empty string. ExecuteReader throws unless the connection it receives is already
    ''' open.
    ''' </summary>
    Public Shared Function HasRecord(ByVal name As Object) As Boolean
        Dim connection As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim sql As String
        sql = "select * from clkh where khmc=? "
        Dim command As New OleDb.OleDbCommand(sql, connection)
        command.Parameters.AddWithValue("khmc", If(DirectCast(name, String), ""))
        Dim reader As OleDb.OleDbDataReader = command.ExecuteReader()
        If reader.Read() Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Copies the first matching row into a new SessionInfo by column position 0 through 8, so the
    ''' column order of clkh must follow these assignments. A DBNull in any of these columns makes
    ''' its conversion throw.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal name As Object) As App.Timing2.SessionInfo
        Dim info As New App.Timing2.SessionInfo
        Dim connection As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim sql As String
        sql = "select * from clkh where khmc=? "
        Dim command As New OleDb.OleDbCommand(sql, connection)
        command.Parameters.AddWithValue("khmc", If(DirectCast(name, String), ""))
        Dim reader As OleDb.OleDbDataReader = command.ExecuteReader()
        Try
        If reader.Read() Then
            info.Ticks = CLng(reader.GetValue(0))
            info.Label = CStr(reader.GetValue(1))
            info.Timestamp = CDate(reader.GetValue(2))
            info.Rate = CDbl(reader.GetValue(3))
            info.Amount = CDbl(reader.GetValue(4))
            info.Total = CDbl(reader.GetValue(5))
            info.Title = CStr(reader.GetValue(6))
            info.Note = CStr(reader.GetValue(7))
            info.Description = CStr(reader.GetValue(8))
            reader.Close()
            Return info
        Else
            reader.Close()
            Return info
        End If
        Finally
            reader.Close()
        End Try
    End Function
    ''' <summary>
    ''' OleDb ignores parameter names and fills each ? in the order the parameters were added. So
    ''' parameters(0) supplies khmc, parameters(1) supplies clrq, and so on up to dz, and each
    ''' entry's declared OleDbType applies to the column in its position. Returns True when at least
    ''' one row was inserted.
    ''' </summary>
    Public Shared Function InsertRecord(ByVal record As Object) As Boolean
        Dim sql As String

        sql = "Insert Into clkh (khmc,clrq,yj,mj,je,khdm,bz,dz) Values (?,?,?,?,?,?,?,?)"
        '定义一个数组
        Dim parameters As OleDb.OleDbParameter() = New OleDb.OleDbParameter() {New OleDb.OleDbParameter("khdm", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("khmc", OleDb.OleDbType.DBTimeStamp), New OleDb.OleDbParameter("yj", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("mj", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("je", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("bz", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("clrq", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("dz", OleDb.OleDbType.VarChar)}
        Dim connection As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim command As New OleDb.OleDbCommand(sql, connection)
        Dim hasParameters As Boolean = parameters IsNot Nothing

        If hasParameters Then
            command.Parameters.AddRange(parameters)
        End If

        ' Values are set after AddRange. This still works because the command's collection holds
        ' these same parameter objects.
        parameters(0).Value = DirectCast(record, App.Timing2.SessionInfo).Label
        parameters(1).Value = DirectCast(record, App.Timing2.SessionInfo).Timestamp
        parameters(2).Value = DirectCast(record, App.Timing2.SessionInfo).Rate
        parameters(3).Value = DirectCast(record, App.Timing2.SessionInfo).Amount
        parameters(4).Value = DirectCast(record, App.Timing2.SessionInfo).Total
        parameters(5).Value = DirectCast(record, App.Timing2.SessionInfo).Title
        parameters(6).Value = DirectCast(record, App.Timing2.SessionInfo).Note
        parameters(7).Value = DirectCast(record, App.Timing2.SessionInfo).Description

        If command.ExecuteNonQuery() > 0 Then

            Return True
        Else
            Return False

        End If


    End Function
    ''' <summary>
    ''' The Set list uses the same eight positional parameters as InsertRecord. A ninth parameter,
    ''' added last, lines up with the Where placeholder.
    ''' </summary>
    Public Shared Function UpdateRecord(ByVal record As Object) As Boolean
        Dim sql As String

        sql = "Update clkh Set khmc=?,clrq=?,yj=?,mj=?,je=?,khdm=?,bz=?,dz=? Where khmc=? "
        '定义一个数组
        Dim parameters As OleDb.OleDbParameter() = New OleDb.OleDbParameter() {New OleDb.OleDbParameter("khdm", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("khmc", OleDb.OleDbType.DBTimeStamp), New OleDb.OleDbParameter("yj", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("mj", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("je", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("bz", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("clrq", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("dz", OleDb.OleDbType.VarChar)}
        Dim connection As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim command As New OleDb.OleDbCommand(sql, connection)
        Dim hasParameters As Boolean = parameters IsNot Nothing

        If hasParameters Then
            command.Parameters.AddRange(parameters)
        End If

        parameters(0).Value = DirectCast(record, App.Timing2.SessionInfo).Label
        parameters(1).Value = DirectCast(record, App.Timing2.SessionInfo).Timestamp
        parameters(2).Value = DirectCast(record, App.Timing2.SessionInfo).Rate
        parameters(3).Value = DirectCast(record, App.Timing2.SessionInfo).Amount
        parameters(4).Value = DirectCast(record, App.Timing2.SessionInfo).Total
        parameters(5).Value = DirectCast(record, App.Timing2.SessionInfo).Title
        parameters(6).Value = DirectCast(record, App.Timing2.SessionInfo).Note
        parameters(7).Value = DirectCast(record, App.Timing2.SessionInfo).Description
        ' Takes Label, the same value parameters(0) writes into khmc, so the row is found by its
        ' own current khmc. For example, a record whose Label is A updates the row where khmc is A
        ' and leaves khmc as A.
        command.Parameters.AddWithValue("where_khmc", If(DirectCast(record, App.Timing2.SessionInfo).Label, ""))

        If command.ExecuteNonQuery() > 0 Then

            Return True
        Else
            Return False

        End If


    End Function
    ''' <summary>
    ''' Deletes every clkh row whose khmc equals the name, sending null as an empty string. Returns
    ''' True when at least one row was removed.
    ''' </summary>
    Public Shared Function ExecuteDelete(ByVal name As Object) As Boolean
        Dim sql As String
        sql = "Delete from clkh where khmc=? "
        Dim connection As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim command As New OleDb.OleDbCommand(sql, connection)
        command.Parameters.AddWithValue("khmc", If(DirectCast(name, String), ""))

        If command.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Runs one HasRecord query per counter value from 1 to 999 and returns the first
    ''' prefix-plus-counter string that is not already a khmc.
    ''' </summary>
    Public Shared Function GenerateUniqueCode() As String
        Dim prefix As String = ""
        Dim today As Date = Now
        ' Format with an empty format string gives the plain number with no zero padding. So
        ' counter 7 adds the suffix 7 and counter 12 adds 12.
        prefix = "" & today.Year.ToString() & Format(today.Month, "") & Format(today.Day, "")
        For i As Integer = 1 To 999
            Dim available As Boolean = Not HasRecord(prefix & Format(i, ""))
            If available Then
                Return prefix & Format(i, "")
            End If
        Next
        ' Reached only when all 999 candidates already exist.
        Return ""
    End Function


#End Region

End Class
End Namespace
