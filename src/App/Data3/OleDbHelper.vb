Imports Records

Namespace App.Data3
Friend Class OleDbHelper
    ''' <summary>
    ''' Appends the first column of each returned row to values, growing the array by one element
    ''' per row. It returns False and leaves values untouched when the query yields no rows.
    ''' </summary>
    Public Shared Function ReadStringColumn(ByRef values() As String) As Boolean
        Dim cn As System.Data.OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection()
        Dim strSql As String
        strSql = Localization.ResourceStrings.agff(29930)
        Dim cmd As New System.Data.OleDb.OleDbCommand(strSql, cn)
        Dim dr As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader()
        ' Starting at -1 makes the first increment land on index 0; for example, three rows give
        ' values(0) through values(2).
        Dim rowIndex As Long = -1
        Try
        If dr.HasRows Then
            While dr.Read()
                rowIndex = rowIndex + 1
                ' ReDim Preserve keeps the strings already read while adding one slot.
                ReDim Preserve values(rowIndex)
                values(rowIndex) = dr.GetValue(0)
            End While
        Else
            dr.Close()
            Return False
        End If
        Finally
            dr.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reads its query text and table name from resource strings, then lets FillDataTable do the
    ''' adapter work.
    ''' </summary>
    Public Shared Function GetDataTable() As DataTable
        Dim sql As String
        Dim tableName As String
        Dim cn As System.Data.OleDb.OleDbConnection
        cn = AppCore.Settings2.Slot12.GetOleDbConnection()
        sql = Localization.ResourceStrings.agff(29970)
        tableName = Localization.ResourceStrings.agff(14320)
        Return FillDataTable(sql, tableName, cn)
    End Function

    ''' <summary>
    ''' The arguments are typed Object and converted here: the SQL and table name with CStr, and the
    ''' connection with CType.
    ''' </summary>
    Public Shared Function FillDataTable(ByVal strSql As Object, ByVal strFillTable As Object, ByVal oleDbCon As Object) As DataTable
        Dim da As New System.Data.OleDb.OleDbDataAdapter()
        Dim ds As New DataSet()
        Dim dt As New DataTable()
        Dim strSelect As String = CStr(strSql)
        Dim oCmd As New System.Data.OleDb.OleDbCommand(strSelect, CType(oleDbCon, System.Data.OleDb.OleDbConnection))
        Try
            da.SelectCommand = oCmd
            ' Fill stores its result in the DataSet under the given name, and the next line takes
            ' the table back out by that same name.
            da.Fill(ds, CStr(strFillTable))
            dt = ds.Tables(CStr(strFillTable))
        Catch ex As Exception
        End Try
        ' Any exception raised while filling is caught, so the empty DataTable created at the
        ' start is returned.
        Return dt
    End Function

    Public Shared Function ExecuteCommand(ByVal key As Object) As Boolean
        Dim sql As String
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        cn = AppCore.Settings2.Slot12.GetOleDbConnection()
        ' The key goes between two resource fragments, with each single quote doubled so it stays
        ' inside a quoted SQL literal.
        sql = Localization.ResourceStrings.agff(30010) & Replace(CStr(key), "'", "''") & Localization.ResourceStrings.agff(7972)
        cmd = New System.Data.OleDb.OleDbCommand(sql, cn)
        dr = cmd.ExecuteReader()
        ' True means at least one row matched; only the first row is read.
        If dr.Read() Then
            dr.Close()
            Return True
        End If
        dr.Close()
        Return False
    End Function

    ''' <summary>
    ''' Fills a RecordState from the first matching row: column 0 goes to Position as a Long and
    ''' column 1 to Label.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal key As Object) As RecordState
        Dim record As New RecordState()
        Dim sql As String
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        cn = AppCore.Settings2.Slot12.GetOleDbConnection()
        sql = Localization.ResourceStrings.agff(30070) & Replace(CStr(key), "'", "''") & Localization.ResourceStrings.agff(7972)
        cmd = New System.Data.OleDb.OleDbCommand(sql, cn)
        dr = cmd.ExecuteReader()
        If dr.Read() Then
            record.Position = CLng(dr.GetValue(0))
            record.Label = CStr(dr.GetValue(1))
            dr.Close()
            Return record
        End If
        dr.Close()
        ' With no matching row, the newly constructed RecordState comes back with no fields
        ' assigned here.
        Return record
    End Function

    Public Shared Function ExecuteUpdate(ByVal record As Object) As Boolean
        Dim strSql As String
        Dim lbv() As System.Data.OleDb.OleDbParameter
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim rwo As Boolean
        strSql = Localization.ResourceStrings.agff(30136)
        ' OleDb binds parameters by position, so this single VarChar parameter fills the first
        ' placeholder in the statement.
        lbv = New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.agff(22124), System.Data.OleDb.OleDbType.VarChar)}
        cn = AppCore.Settings2.Slot12.GetOleDbConnection()
        cmd = New System.Data.OleDb.OleDbCommand(strSql, cn)
        If lbv IsNot Nothing Then cmd.Parameters.AddRange(lbv)
        ' The value is set after AddRange, which works because the collection holds this same
        ' parameter object.
        lbv(0).Value = (CType(record, RecordState)).Label
        ' True when the statement affected one or more rows.
        rwo = cmd.ExecuteNonQuery() > 0
        If rwo Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Works like ExecuteUpdate, except that the key, with its quotes doubled, is written into the
    ''' statement text.
    ''' </summary>
    Public Shared Function UpdateRecordValue(ByVal record As Object, ByVal key As Object) As Boolean
        Dim strSql As String
        Dim lbv() As System.Data.OleDb.OleDbParameter
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim rwo As Boolean
        strSql = Localization.ResourceStrings.agff(30200) & Replace(CStr(key), "'", "''") & Localization.ResourceStrings.agff(7972)
        lbv = New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(Localization.ResourceStrings.agff(22124), System.Data.OleDb.OleDbType.VarChar)}
        cn = AppCore.Settings2.Slot12.GetOleDbConnection()
        cmd = New System.Data.OleDb.OleDbCommand(strSql, cn)
        If lbv IsNot Nothing Then cmd.Parameters.AddRange(lbv)
        lbv(0).Value = (CType(record, RecordState)).Label
        rwo = cmd.ExecuteNonQuery() > 0
        If rwo Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Runs a non-query built from the key and reports whether it affected any rows.
    ''' </summary>
    Public Shared Function ExecuteStatement(ByVal key As Object) As Boolean
        Dim sql As String
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        sql = Localization.ResourceStrings.agff(30272) & Replace(CStr(key), "'", "''") & Localization.ResourceStrings.agff(7972)
        cn = AppCore.Settings2.Slot12.GetOleDbConnection()
        cmd = New System.Data.OleDb.OleDbCommand(sql, cn)
        Return cmd.ExecuteNonQuery() > 0
    End Function

End Class
End Namespace
