Imports System.Data.OleDb
Imports App.Entities
Imports Localization
Imports AppCore

Namespace DataAccess2
Friend Class DataAccessHelper
#Region "基础数据"
    ''' <summary>
    ''' Runs the caller's text verbatim as the query and returns the rows under a table name taken
    ''' from the resource strings; r must be convertible to String by CStr.
    ''' </summary>
    Public Shared Function LoadTable(ByVal r As Object) As DataTable
        Dim dt As DataTable
        Dim strSql As String
        Dim tableName As String
        Dim db As OleDbConnection
        db = Settings2.Slot12.GetOleDbConnection()
        strSql = CStr(r)
        tableName = ResourceStrings.agff(14320)
        dt = FillTable(strSql, tableName, db)
        LoadTable = dt
    End Function
    Public Shared Function QueryByDateRange(ByVal r1 As Object, ByVal r2 As Object) As DataTable
        Dim dt As DataTable
        Dim strSql As String
        Dim tableName As String
        Dim db As OleDbConnection
        db = Settings2.Slot12.GetOleDbConnection()
        ' The query is built by splicing both dates between fixed text fragments, each formatted
        ' with the same resource format string; r1 and r2 must be DateTimePicker controls, or
        ' CType throws InvalidCastException.
        strSql = ResourceStrings.agff(31914) &
            Format(CType(r1, DateTimePicker).Value, ResourceStrings.agff(4084)).ToString & ResourceStrings.agff(14302) &
            Format(CType(r2, DateTimePicker).Value, ResourceStrings.agff(4084)).ToString & ResourceStrings.agff(7972)
        tableName = ResourceStrings.agff(14320)
        dt = FillTable(strSql, tableName, db)
        QueryByDateRange = dt
    End Function
    ''' <summary>
    ''' Both loaders above call this: r1 is the query text, r2 is the table name used both to fill
    ''' the DataSet and to fetch the table back from it, and r3 must be an OleDbConnection.
    ''' </summary>
    Public Shared Function FillTable(ByVal r1 As Object, ByVal r2 As Object, ByVal r3 As Object) As DataTable
        Dim dt As DataTable
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        Dim strSql As String
        Dim myCmd As OleDbCommand
        da = New OleDbDataAdapter()
        ds = New DataSet()
        dt = New DataTable()
        strSql = CStr(r1)
        myCmd = New OleDbCommand(strSql, CType(r3, OleDbConnection))
        Try
            da.SelectCommand = myCmd
            da.Fill(ds, CStr(r2))
            dt = ds.Tables(CStr(r2))
            FillTable = dt
        Catch ex As Exception
            FillTable = dt
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the query for the given key yields at least one row.
    ''' </summary>
    Public Shared Function RecordExists(ByVal r1 As Object) As Boolean
        Dim flag As Boolean
        Dim str As String
        Dim db As OleDbConnection
        Dim mycmd As OleDbCommand
        Dim mydr As OleDbDataReader
        Dim re As Boolean
        db = Settings2.Slot12.GetOleDbConnection()
        ' Single quotes in the key are doubled before it is spliced into the quoted literal, so a
        ' key like ab'c becomes ab''c.
        str = ResourceStrings.agff(32026) & Replace(CStr(r1), "'", "''") & ResourceStrings.agff(7972)
        mycmd = New OleDbCommand(str, db)
        mydr = mycmd.ExecuteReader
        re = mydr.Read
        ' The reader is closed before returning because an open reader keeps the connection busy
        ' for any later command.
        mydr.Close()
        If re Then
            flag = True
        Else
            flag = False
        End If
        RecordExists = flag
    End Function
    ''' <summary>
    ''' When no row matches, returns a new Record left at its defaults; otherwise fills it from the
    ''' first four columns of the first row, read by position.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal r1 As Object) As Record
        Dim str As String
        Dim db As OleDbConnection
        Dim mycmd As OleDbCommand
        Dim mydr As OleDbDataReader
        Dim re As Boolean
        Dim info As Record
        info = New Record()
        db = Settings2.Slot12.GetOleDbConnection()
        str = ResourceStrings.agff(32094) & Replace(CStr(r1), "'", "''") & ResourceStrings.agff(7972)
        mycmd = New OleDbCommand(str, db)
        mydr = mycmd.ExecuteReader
        re = mydr.Read
        Try
        If re = True Then
            ' Columns are read by ordinal, so the query's select order must match Code, Title,
            ' Description, Notes; a DBNull in a text column makes CStr throw, and Finally still
            ' closes the reader.
            info.Code = CLng(mydr.GetValue(0))
            info.Title = CStr(mydr.GetValue(1))
            info.Description = CStr(mydr.GetValue(2))
            info.Notes = CStr(mydr.GetValue(3))
            ReadRecord = info
        Else
            ReadRecord = info
        End If
        Finally
            mydr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns True when at least one row was inserted.
    ''' </summary>
    Public Shared Function InsertRecord(ByVal r1 As Object) As Boolean
        Dim str As String
        Dim parameters() As OleDbParameter
        Dim db As OleDbConnection
        Dim mycmd As OleDbCommand
        Dim re As Boolean
        str = ResourceStrings.agff(32194)
        ' OLE DB binds parameters by position, not by name, so this Title, Description, Notes
        ' order must match the placeholder order in the command text.
        parameters = New OleDbParameter() {
            New OleDbParameter(ResourceStrings.agff(22040), OleDbType.VarChar),
            New OleDbParameter(ResourceStrings.agff(22026), OleDbType.VarChar),
            New OleDbParameter(ResourceStrings.agff(32318), OleDbType.VarChar)}
        db = Settings2.Slot12.GetOleDbConnection()
        mycmd = New OleDbCommand(str, db)
        re = parameters IsNot Nothing
        If re Then
            mycmd.Parameters.AddRange(parameters)
        End If
        ' Values are assigned after AddRange, which works because the collection holds references
        ' to these same parameter objects.
        parameters(0).Value = CType(r1, Record).Title
        parameters(1).Value = CType(r1, Record).Description
        parameters(2).Value = CType(r1, Record).Notes
        If mycmd.ExecuteNonQuery() > 0 Then
            InsertRecord = True
        Else
            InsertRecord = False
        End If
    End Function
    Public Shared Function UpdateRecord(ByVal r1 As Object) As Boolean
        Dim strSql As String
        Dim parameters() As OleDbParameter
        Dim db As OleDbConnection
        Dim mycmd As OleDbCommand
        Dim re As Boolean
        ' The row is picked by its Title, spliced into the command text with quotes doubled;
        ' Title, Description and Notes are then also bound as positional parameters in that order.
        strSql = ResourceStrings.agff(32334) & Replace(CStr(CType(r1, Record).Title), "'", "''") & ResourceStrings.agff(7972)
        parameters = New OleDbParameter() {
            New OleDbParameter(ResourceStrings.agff(22040), OleDbType.VarChar),
            New OleDbParameter(ResourceStrings.agff(22026), OleDbType.VarChar),
            New OleDbParameter(ResourceStrings.agff(32318), OleDbType.VarChar)}
        db = Settings2.Slot12.GetOleDbConnection()
        mycmd = New OleDbCommand(strSql, db)
        re = parameters IsNot Nothing
        If re Then
            mycmd.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = CType(r1, Record).Title
        parameters(1).Value = CType(r1, Record).Description
        parameters(2).Value = CType(r1, Record).Notes
        ' True only when at least one row matched the Title.
        If mycmd.ExecuteNonQuery() > 0 Then
            UpdateRecord = True
        Else
            UpdateRecord = False
        End If
    End Function
    ''' <summary>
    ''' Deletes by the given key text with quotes doubled, and returns False rather than throwing
    ''' when no row matched.
    ''' </summary>
    Public Shared Function DeleteRecord(ByVal r1 As Object) As Boolean
        Dim strSql As String
        Dim db As OleDbConnection
        Dim mycmd As OleDbCommand
        strSql = ResourceStrings.agff(32470) & Replace(CStr(r1), "'", "''") & ResourceStrings.agff(7972)
        db = Settings2.Slot12.GetOleDbConnection()
        mycmd = New OleDbCommand(strSql, db)
        If mycmd.ExecuteNonQuery() > 0 Then
            DeleteRecord = True
        Else
            DeleteRecord = False
        End If
    End Function
#End Region
End Class
End Namespace
