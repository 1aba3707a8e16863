' Reads and writes records through OleDb. Every SQL text and parameter name in this class comes
' from a numbered resource string. Every method except FillTable gets its connection from the same
' settings slot, builds a command and returns a flag, a record object or a DataTable. Lookups and
' deletes by key splice the key into the SQL after doubling single quotes, while the insert and
' update bind the six text fields of a SessionState as positional parameters. LoadTable delegates
' to FillTable, and the other methods stand alone and can be called in any order.
Namespace App.Records
Class RecordAccess

    ''' <summary>
    ''' Fills the caller's array with the first column of each row and grows it by one slot per row
    ''' with ReDim Preserve, so three rows leave an upper bound of 2. When there are no rows it
    ''' returns False and leaves the array as it was passed.
    ''' </summary>
    Public Shared Function TryReadColumns(ByRef 存货编码 As String()) As Boolean
        Dim isSuccess As Boolean
        Dim conn As OleDb.OleDbConnection
        Dim strSQL As String
        Dim cmd As OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim index As Long
        ' The settings slot must hold a DatabaseConnector, since any other object makes this CType
        ' throw; each method repeats this lookup.
        conn = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        strSQL = Localization.ResourceStrings.GetString(30326)
        cmd = New OleDb.OleDbCommand(strSQL, conn)
        dr = cmd.ExecuteReader
        ' Starting at -1 makes the first row land at index 0 after the increment.
        index = -1
        If dr.HasRows Then
            Do While dr.Read
                index += 1
                ReDim Preserve 存货编码(index)
                存货编码(index) = dr.GetValue(0)
            Loop
            dr.Close()
            isSuccess = True
        Else
            dr.Close()
            isSuccess = False
        End If
        Return isSuccess
    End Function

    ''' <summary>
    ''' Runs a fixed query through FillTable under a fixed table name, so it returns whatever
    ''' FillTable returns, including its empty table on failure.
    ''' </summary>
    Public Shared Function LoadTable() As DataTable
        Dim sql, tableName As String
        Dim conn As OleDb.OleDbConnection
        Dim dt As DataTable
        conn = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        sql = Localization.ResourceStrings.GetString(30374)
        tableName = Localization.ResourceStrings.GetString(14320)
        dt = FillTable(sql, tableName, conn)
        Return dt
    End Function

    ''' <summary>
    ''' The arguments arrive as Object and are converted with CStr and CType; the connection cast
    ''' happens before the Try, so a non-OleDb connection throws to the caller.
    ''' </summary>
    Public Shared Function FillTable(ByVal sql As Object, ByVal tableName As Object, ByVal conn As Object) As System.Data.DataTable
        Dim da As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim strSQL As String = CStr(sql)
        Dim cmd As New OleDb.OleDbCommand(strSQL, CType(conn, OleDb.OleDbConnection))
        Try
            da.SelectCommand = cmd
            da.Fill(ds, CStr(tableName))
            dt = ds.Tables(CStr(tableName))
            Return dt
        Catch ex As Exception
            ' Any exception during Fill or the table lookup returns the empty DataTable created
            ' above instead of propagating.
            Return dt
        End Try
    End Function

    '判断客户是否已经建立(客户编码)
    Public Shared Function TryLoadRecord(ByVal 客户编码 As Object) As Boolean
        Dim boolResult As Boolean
        Dim conn As OleDb.OleDbConnection
        Dim sql As String
        Dim cmd As OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        conn = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        ' Replace doubles each single quote in the key, so A'1 is spliced in as A''1 between the
        ' two resource-string fragments.
        sql = Localization.ResourceStrings.GetString(30456) & Replace(CStr(客户编码), "'", "''") & Localization.ResourceStrings.GetString(7972)
        cmd = New OleDb.OleDbCommand(sql, conn)
        dr = cmd.ExecuteReader
        ' Only the existence of a first row matters, and the reader is closed on both branches
        ' before returning.
        If dr.Read Then
            dr.Close()
            boolResult = True
        Else
            dr.Close()
            boolResult = False
        End If
        Return boolResult
    End Function

    Public Shared Function ReadRecord(ByVal 客户名称 As Object) As App.Models2.SessionState
        Dim c As App.Models2.SessionState
        Dim conn As OleDb.OleDbConnection
        Dim sql As String
        Dim cmd As OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        c = New App.Models2.SessionState
        conn = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        sql = Localization.ResourceStrings.GetString(30524) & Replace(CStr(客户名称), "'", "''") & Localization.ResourceStrings.GetString(7972)
        cmd = New OleDb.OleDbCommand(sql, conn)
        dr = cmd.ExecuteReader
        If dr.Read Then
            ' Column 0 is converted with CLng without a DBNull check, while columns 1 to 6 map
            ' DBNull to String.Empty.
            c.Revision = CLng(dr.GetValue(0))
            c.Name = If(IsDBNull(dr.GetValue(1)), String.Empty, CStr(dr.GetValue(1)))
            c.Description = If(IsDBNull(dr.GetValue(2)), String.Empty, CStr(dr.GetValue(2)))
            c.Path = If(IsDBNull(dr.GetValue(3)), String.Empty, CStr(dr.GetValue(3)))
            c.Label = If(IsDBNull(dr.GetValue(4)), String.Empty, CStr(dr.GetValue(4)))
            c.Comment = If(IsDBNull(dr.GetValue(5)), String.Empty, CStr(dr.GetValue(5)))
            c.Notes = If(IsDBNull(dr.GetValue(6)), String.Empty, CStr(dr.GetValue(6)))
            dr.Close()
            Return c
        Else
            dr.Close()
            ' With no matching row, the freshly constructed SessionState is returned with none of
            ' its fields set by this method.
            Return c
        End If
    End Function

    Public Shared Function SaveRecord(ByVal cci As Object) As Boolean
        Dim sql As String
        Dim pas As OleDb.OleDbParameter()
        Dim conn As OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        sql = Localization.ResourceStrings.GetString(30636)
        ' OleDb binds parameters by position rather than by name, so this array order must match
        ' the placeholder order in the SQL text. UpdateRecord reuses the same six resource names
        ' in the same order.
        pas = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(Localization.ResourceStrings.GetString(30788), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Localization.ResourceStrings.GetString(30804), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Localization.ResourceStrings.GetString(30816), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Localization.ResourceStrings.GetString(30826), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Localization.ResourceStrings.GetString(30836), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Localization.ResourceStrings.GetString(30846), OleDb.OleDbType.VarChar)}
        conn = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        cmd = New OleDb.OleDbCommand(sql, conn)
        If pas IsNot Nothing Then
            cmd.Parameters.AddRange(pas)
        End If
        ' The values are set after AddRange, but the array holds the same parameter objects as the
        ' command, so the assignments still reach it. A cci that is not a SessionState fails here
        ' with InvalidCastException.
        pas(0).Value = CType(cci, App.Models2.SessionState).Name
        pas(1).Value = CType(cci, App.Models2.SessionState).Description
        pas(2).Value = CType(cci, App.Models2.SessionState).Path
        pas(3).Value = CType(cci, App.Models2.SessionState).Label
        pas(4).Value = CType(cci, App.Models2.SessionState).Comment
        pas(5).Value = CType(cci, App.Models2.SessionState).Notes
        ' Success means at least one row was affected.
        If cmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    '修改客户资料
    Public Shared Function UpdateRecord(ByVal cci As Object, ByVal 客户编码 As Object) As Boolean
        Dim sql As String
        Dim pas As OleDb.OleDbParameter()
        Dim conn As OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        ' The key is spliced into the text after quote doubling, while the six fields are bound as
        ' parameters in the same order as in SaveRecord.
        sql = Localization.ResourceStrings.GetString(30856) & Replace(CStr(客户编码), "'", "''") & Localization.ResourceStrings.GetString(7972)
        pas = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(Localization.ResourceStrings.GetString(30788), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Localization.ResourceStrings.GetString(30804), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Localization.ResourceStrings.GetString(30816), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Localization.ResourceStrings.GetString(30826), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Localization.ResourceStrings.GetString(30836), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Localization.ResourceStrings.GetString(30846), OleDb.OleDbType.VarChar)}
        conn = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        cmd = New OleDb.OleDbCommand(sql, conn)
        If pas IsNot Nothing Then
            cmd.Parameters.AddRange(pas)
        End If
        pas(0).Value = CType(cci, App.Models2.SessionState).Name
        pas(1).Value = CType(cci, App.Models2.SessionState).Description
        pas(2).Value = CType(cci, App.Models2.SessionState).Path
        pas(3).Value = CType(cci, App.Models2.SessionState).Label
        pas(4).Value = CType(cci, App.Models2.SessionState).Comment
        pas(5).Value = CType(cci, App.Models2.SessionState).Notes
        ' A key that matches no row affects zero rows and so returns False.
        If cmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    '删除客户的条码
    Public Shared Function RemoveRecord(ByVal 客户编码 As Object) As Boolean
        Dim sql As String
        Dim conn As OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        ' Uses the same key splicing and closing fragment (resource 7972) as TryLoadRecord,
        ' ReadRecord and UpdateRecord.
        sql = Localization.ResourceStrings.GetString(31022) & Replace(CStr(客户编码), "'", "''") & Localization.ResourceStrings.GetString(7972)
        conn = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        cmd = New OleDb.OleDbCommand(sql, conn)
        ' An unknown key affects zero rows and yields False rather than an exception.
        If cmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
End Namespace
