Imports AppCore
Imports Localization


Namespace Database
''' <summary>
''' Wraps one OLE DB data source behind shared functions. Each function fetches a connection from
''' Settings2.Slot12, builds SQL text from ResourceStrings.agff fragments and runs it once. Reads
''' come in three forms: a first-column string list, DataTables filled through FillDataTable, and
''' existence checks that only test whether a reader returns a row. ReadRecord turns one row into a
''' bi.AppSettings, and SaveRecord and UpdateRecord write that object's gwe through gwl fields back
''' as eight positional parameters. Key values are placed into the SQL text by string concatenation,
''' most of them with single quotes doubled first.
''' </summary>
Friend Class OleDbRecordAccess

#Region "Shared"


    ''' <summary>
    ''' 读取查询结果第一列到字符串数组
    ''' </summary>
    ''' <param name="sourceTableName">结果数组</param>
    ''' <returns>有记录返回true，否则返回false</returns>
    ''' <remarks></remarks>
    Shared Function LoadStringRows(ByRef sourceTableName() As String) As Boolean
        Dim sqlstr As String
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader

        Dim cif As Boolean
        Dim i As Long

        ' Nothing here opens the connection, so ExecuteReader needs GetOleDbConnection to return
        ' it already open. The reader is closed on both paths, while the connection is left as it
        ' was.
        cn = Settings2.Slot12.GetOleDbConnection()
        sqlstr = ResourceStrings.agff(25520)

        cmd = New System.Data.OleDb.OleDbCommand(sqlstr, cn)

        dr = cmd.ExecuteReader
        ' i starts at -1 so the first Read raises it to 0. Each row grows the caller's array by
        ' one slot with ReDim Preserve, so three rows yield indices 0, 1 and 2 and a length of 3.
        i = -1
        cif = dr.HasRows

        ' With no rows the caller's array is not touched, so whatever it held before the call is
        ' still there.
        If cif = False Then
            dr.Close()
            LoadStringRows = False
        Else

            Do Until dr.Read = False

                i = i + 1

                ReDim Preserve sourceTableName(CInt(i))
                ' Only column 0 is kept, and CStr throws if that column is DBNull.
                sourceTableName(CInt(i)) = CStr(dr.GetValue(0))
            Loop

            dr.Close()

            LoadStringRows = True

        End If

    End Function


    Shared Function GetDataTable() As DataTable
        GetDataTable = Nothing
        Dim tableName As String
        Dim dataMember As String
        Dim selectCmdConnectionName As System.Data.OleDb.OleDbConnection

        selectCmdConnectionName = Settings2.Slot12.GetOleDbConnection()
        ' The resource text is passed as FillDataTable's tableName argument, which that function
        ' runs as the command text. GwzyL is the name the result gets inside the DataSet.
        tableName = ResourceStrings.agff(25568)
        dataMember = "GwzyL"

        GetDataTable = FillDataTable(tableName, dataMember, selectCmdConnectionName)

    End Function

    ''' <summary>
    ''' Same as GetDataTable except the SQL text comes from resource 25784. Both name the result
    ''' GwzyL, but each call builds its own DataSet, so the two never share a table.
    ''' </summary>
    Shared Function LoadDataTable() As DataTable
        LoadDataTable = Nothing
        Dim tableName As String
        Dim dataMember As String
        Dim selectCmdConnectionName As System.Data.OleDb.OleDbConnection

        selectCmdConnectionName = Settings2.Slot12.GetOleDbConnection()
        tableName = ResourceStrings.agff(25784)
        dataMember = "GwzyL"

        LoadDataTable = FillDataTable(tableName, dataMember, selectCmdConnectionName)

    End Function

    ''' <summary>
    ''' tableName is used as the full command text, and dataMember names the DataTable inside a
    ''' fresh DataSet. cnAccessDb must be an OleDbConnection, or the CType below throws before the
    ''' Try is entered.
    ''' </summary>
    Shared Function FillDataTable(ByVal tableName As Object, _
                                    ByVal dataMember As Object, _
                                   ByVal cnAccessDb As Object) As DataTable


        ''' DataSet，查询指定表内容
        Dim pDataAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim pDataSet As System.Data.DataSet
        Dim pDataTable As System.Data.DataTable
        Dim promptText As String
        Dim Command As System.Data.OleDb.OleDbCommand

        pDataAdapter = New System.Data.OleDb.OleDbDataAdapter()
        pDataSet = New System.Data.DataSet()
        pDataTable = New System.Data.DataTable()

        promptText = CStr(tableName)

        Command = _
            New System.Data.OleDb.OleDbCommand(promptText, CType(cnAccessDb, System.Data.OleDb.OleDbConnection))

        Try

            pDataAdapter.SelectCommand = Command

            ' Fill opens a closed connection itself and closes it again afterwards, so this path,
            ' unlike the reader-based functions, does not need an open connection.
            pDataAdapter.Fill(pDataSet, CStr(dataMember))

            ' If Fill produced no table under that name, the lookup yields Nothing, and that is
            ' what gets returned.
            pDataTable = pDataSet.Tables(CStr(dataMember))

            FillDataTable = pDataTable

        Catch ex As Exception
            ' A failure in the Try is shown to the user in a message box instead of being
            ' rethrown. The DataTable created at the start is returned, which is still empty when
            ' Fill failed.
            Dim objException As Exception = ex
            MsgBox(objException.ToString, MsgBoxStyle.OkOnly)
            FillDataTable = pDataTable
        End Try
    End Function


    Shared Function HasMatchingRow(ByVal fmClass As Object) As Boolean
        ' Assigning Nothing to a Boolean result gives False.
        HasMatchingRow = Nothing

        Dim sqlstr As String = ""
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader

        cn = Settings2.Slot12.GetOleDbConnection()

        ' fmClass is appended after fragment 25910 using CStr alone, with no quote doubling and no
        ' closing fragment.
        sqlstr = _
            ResourceStrings.agff(25910) & CStr(fmClass)

        cmd = New System.Data.OleDb.OleDbCommand(sqlstr, cn)

        dr = cmd.ExecuteReader

        ' Only the presence of a first row matters; its columns are never read.
        If dr.Read = False Then
            dr.Close()
            HasMatchingRow = False
        Else
            dr.Close()
            HasMatchingRow = True
        End If

    End Function

    Shared Function QueryRecordExists(ByVal firstValue As Object, ByVal secondValue As Object) As Boolean
        QueryRecordExists = Nothing
        Dim str As String
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader

        cn = Settings2.Slot12.GetOleDbConnection()

        ' The two values fill the gaps between fragments 25972, 26040 and 7972. Every single quote
        ' in them is doubled so it stays part of the value; for example O'Neil becomes O''Neil.
        str = ResourceStrings.agff(25972) & Replace(CStr(firstValue), "'", "''") & ResourceStrings.agff(26040) & Replace(CStr(secondValue), "'", "''") & ResourceStrings.agff(7972)

        cmd = New System.Data.OleDb.OleDbCommand(str, cn)

        dr = cmd.ExecuteReader

        If dr.Read = False Then
            dr.Close()
            QueryRecordExists = False
        Else
            dr.Close()
            QueryRecordExists = True
        End If

    End Function

    Shared Function CheckRecord(ByVal key As Object) As Boolean
        CheckRecord = Nothing
        Dim str As String
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader

        cn = Settings2.Slot12.GetOleDbConnection()

        ' Same single-key pattern as FindRecord, differing only in the leading fragment 26068.
        str = ResourceStrings.agff(26068) & Replace(CStr(key), "'", "''") & ResourceStrings.agff(7972)

        cmd = New System.Data.OleDb.OleDbCommand(str, cn)

        dr = cmd.ExecuteReader

        If dr.Read = False Then
            dr.Close()
            CheckRecord = False
        Else
            dr.Close()
            CheckRecord = True
        End If

    End Function

    Shared Function FindRecord(ByVal key As Object) As Boolean
        FindRecord = Nothing
        Dim str As String
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader

        cn = Settings2.Slot12.GetOleDbConnection()

        ' Shares leading fragment 25972 with QueryRecordExists but supplies only one value before
        ' the closing fragment 7972.
        str = ResourceStrings.agff(25972) & Replace(CStr(key), "'", "''") & ResourceStrings.agff(7972)

        cmd = New System.Data.OleDb.OleDbCommand(str, cn)

        dr = cmd.ExecuteReader

        If dr.Read = False Then
            dr.Close()
            FindRecord = False
        Else
            dr.Close()
            FindRecord = True
        End If

    End Function

    Shared Function ReadRecord(ByVal key As Object) As bi.AppSettings
        ReadRecord = Nothing
        Dim record As bi.AppSettings
        Dim str As String
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader

        ' The record is created before the query, so when no row matches a default-initialized
        ' object is returned, never Nothing. Callers can only tell that case from its field
        ' values.
        record = New bi.AppSettings()

        cn = Settings2.Slot12.GetOleDbConnection()

        str = ResourceStrings.agff(26136) & Replace(CStr(key), "'", "''") & ResourceStrings.agff(7972)

        cmd = New System.Data.OleDb.OleDbCommand(str, cn)

        dr = cmd.ExecuteReader

        If dr.Read = False Then
            dr.Close()
            ReadRecord = record
        Else
            ' Columns are read by position: 0 into gwd as a Long, then 1 through 8 into gwe
            ' through gwl as strings. The query must therefore return at least nine columns in
            ' that order, and a DBNull in any of them makes the conversion throw.
            record.gwd = CLng(dr.GetValue(0))
            record.gwe = CStr(dr.GetValue(1))
            record.gwf = CStr(dr.GetValue(2))
            record.gwg = CStr(dr.GetValue(3))
            record.gwh = CStr(dr.GetValue(4))
            record.gwi = CStr(dr.GetValue(5))
            record.gwj = CStr(dr.GetValue(6))
            record.gwk = CStr(dr.GetValue(7))
            record.gwl = CStr(dr.GetValue(8))
            dr.Close()
            ReadRecord = record
        End If

    End Function

    Shared Function SaveRecord(ByVal data As Object) As Boolean
        Dim str As String
        Dim params() As System.Data.OleDb.OleDbParameter
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand

        str = ResourceStrings.agff(26276)

        ' OLE DB binds parameters by position, not by name, so this array order must match the
        ' placeholder order in the command text from 26276. The names only label the parameters.
        ' gwd is never written.
        params = New System.Data.OleDb.OleDbParameter() { _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26490), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26504), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26518), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26532), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26546), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26560), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26574), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(22254), System.Data.OleDb.OleDbType.VarChar)}

        cn = Settings2.Slot12.GetOleDbConnection()

        cmd = New System.Data.OleDb.OleDbCommand(str, cn)

        If params IsNot Nothing Then
            cmd.Parameters.AddRange(params)
        End If

        ' Values are set after AddRange, which works because the collection holds these same
        ' parameter objects. data must be a bi.AppSettings, or each CType throws.
        params(0).Value = CType(data, bi.AppSettings).gwe
        params(1).Value = CType(data, bi.AppSettings).gwf
        params(2).Value = CType(data, bi.AppSettings).gwg
        params(3).Value = CType(data, bi.AppSettings).gwh
        params(4).Value = CType(data, bi.AppSettings).gwi
        params(5).Value = CType(data, bi.AppSettings).gwj
        params(6).Value = CType(data, bi.AppSettings).gwk
        params(7).Value = CType(data, bi.AppSettings).gwl

        ' Returns True when at least one row was affected and False for zero rows. A database
        ' error comes out as an exception, not as False.
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        End If

        Return False

    End Function

    Shared Function UpdateRecord(ByVal data As Object) As Boolean
        Dim str As String
        Dim params() As System.Data.OleDb.OleDbParameter
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand

        ' gwf is used twice here: quote-doubled into the command text between fragments 26584 and
        ' 7972, and again as the second bound parameter.
        str = ResourceStrings.agff(26584) & Replace(CStr(CType(data, bi.AppSettings).gwf), "'", "''") & ResourceStrings.agff(7972)

        ' Same eight parameters, in the same order, as SaveRecord, so the placeholders in fragment
        ' 26584 must follow that order too.
        params = New System.Data.OleDb.OleDbParameter() { _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26490), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26504), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26518), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26532), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26546), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26560), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(26574), System.Data.OleDb.OleDbType.VarChar), _
            New System.Data.OleDb.OleDbParameter(ResourceStrings.agff(22254), System.Data.OleDb.OleDbType.VarChar)}

        cn = Settings2.Slot12.GetOleDbConnection()

        cmd = New System.Data.OleDb.OleDbCommand(str, cn)

        If params IsNot Nothing Then
            cmd.Parameters.AddRange(params)
        End If

        params(0).Value = CType(data, bi.AppSettings).gwe
        params(1).Value = CType(data, bi.AppSettings).gwf
        params(2).Value = CType(data, bi.AppSettings).gwg
        params(3).Value = CType(data, bi.AppSettings).gwh
        params(4).Value = CType(data, bi.AppSettings).gwi
        params(5).Value = CType(data, bi.AppSettings).gwj
        params(6).Value = CType(data, bi.AppSettings).gwk
        params(7).Value = CType(data, bi.AppSettings).gwl

        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        End If

        Return False

    End Function

    Shared Function ExecuteUpdate(ByVal key As Object) As Boolean
        Dim str As String
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand

        ' A single non-query built from fragment 26810, the quote-doubled key and 7972, with no
        ' parameters. It reports True when any row was affected.
        str = ResourceStrings.agff(26810) & Replace(CStr(key), "'", "''") & ResourceStrings.agff(7972)

        cn = Settings2.Slot12.GetOleDbConnection()

        cmd = New System.Data.OleDb.OleDbCommand(str, cn)

        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        End If

        Return False

    End Function

#End Region

End Class
End Namespace
