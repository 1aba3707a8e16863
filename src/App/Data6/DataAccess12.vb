Namespace App.Data6
Class DataAccess12

#Region "JFXT 基础信息"
    ''' <summary>
    ''' Both arguments are ignored. It runs a fixed query from the resource strings on the shared
    ''' connection, and FillTable returns the rows in a table named "All".
    ''' </summary>
    Public Shared Function QueryTable(ByVal sort As Object, ByVal MP_Text As Object) As DataTable
        Dim All_SQL As String, Where As String
        Dim Data As DataTable
        Dim Conn As OleDb.OleDbConnection = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        All_SQL = Localization.ResourceStrings.agff(32532)
        Where = "All"
        Data = FillTable(All_SQL, Where, Conn)
        Return Data
    End Function

    ''' <summary>
    ''' Fills a new DataSet under the table name given by Where and returns that table. If any
    ''' exception is thrown, it returns the empty DataTable created before the Try, so callers get
    ''' an empty table instead of an error. Conn must be an OleDbConnection for the cast to succeed.
    ''' </summary>
    Public Shared Function FillTable(ByVal All_SQL As Object, ByVal Where As Object, ByVal Conn As Object) As DataTable
        Dim sql As String = CStr(All_SQL)
        Dim comm As New OleDb.OleDbCommand(sql, CType(Conn, OleDb.OleDbConnection))
        Dim da As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Try
            da.SelectCommand = comm
            da.Fill(ds, CStr(Where))
            dt = ds.Tables.Item(CStr(Where))
            Return dt
        Catch ex As Exception
            Return dt
        End Try
    End Function

    Public Shared Function HasRows(ByVal sort As Object) As Boolean
        Dim Conn As OleDb.OleDbConnection = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()

        ' The key text in sort is placed between two resource strings to form the SQL, so the
        ' value is part of the statement text rather than a parameter.
        Dim sql As String = Localization.ResourceStrings.agff(32588) & CStr(sort) & Localization.ResourceStrings.agff(7972)

        Dim comm As New OleDb.OleDbCommand(sql, Conn)
        Dim DR As OleDb.OleDbDataReader
        DR = comm.ExecuteReader()
        ' Only one Read is needed: one row is enough to return True, and the reader is closed on
        ' both branches.
        If DR.Read Then
            DR.Close()
            Return True
        Else
            DR.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies columns 0, 1 and 2 of the first matching row into a new LookupState. When no row
    ''' matches, the default LookupState comes back, and NextCode and BumpVersion take an empty
    ''' Title to mean the record does not exist.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal sort As Object) As Global.Storage.LookupState
        Dim Info As New Global.Storage.LookupState
        Dim Conn As OleDb.OleDbConnection = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        Dim sql As String = Localization.ResourceStrings.agff(32652) & CStr(sort) & Localization.ResourceStrings.agff(7972)

        Dim comm As New OleDb.OleDbCommand(sql, Conn)
        Dim DR As OleDb.OleDbDataReader
        DR = comm.ExecuteReader()
        If DR.Read Then

            Info.Id = CLng(DR.GetValue(0))
            Info.Title = CStr(DR.GetValue(1))
            Info.Caption = CStr(DR.GetValue(2))

        Else

            DR.Close()
            Return Info
        End If
        DR.Close()
        Return Info

    End Function

    ''' <summary>
    ''' Binds Title and then Caption to the positional "?" markers. OleDb matches parameters by
    ''' order, not by name, so the array order must follow the marker order in the SQL. It returns
    ''' True when at least one row is affected.
    ''' </summary>
    Public Shared Function InsertRecord(ByVal e As Object) As Boolean
        Dim sql As String
        Dim sqlparameter() As OleDb.OleDbParameter
        Dim Conn As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand
        Dim PARAMETER As Boolean
        sql = Localization.ResourceStrings.agff(32728)
        sqlparameter = New OleDb.OleDbParameter() {New OleDb.OleDbParameter("?", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("?", OleDb.OleDbType.VarChar)}
        Conn = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        Command = New OleDb.OleDbCommand(sql, Conn)
        PARAMETER = sqlparameter IsNot Nothing
        If PARAMETER Then
            Command.Parameters.AddRange(sqlparameter)
        End If
        ' The values are set after AddRange, but the collection holds these same parameter
        ' objects, so the command still receives them.
        sqlparameter(0).Value = CType(e, Global.Storage.LookupState).Title
        sqlparameter(1).Value = CType(e, Global.Storage.LookupState).Caption
        If Command.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function UpdateRecord(ByVal e As Object) As Boolean
        Dim sql As String
        Dim sqlparameter() As OleDb.OleDbParameter
        Dim Conn As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand
        Dim PARAMETER As Boolean
        ' Title serves twice here: it is placed in the SQL text and also bound as the first
        ' parameter.
        sql = Localization.ResourceStrings.agff(32830) & CStr(CType(e, Global.Storage.LookupState).Title) & Localization.ResourceStrings.agff(7972)
        sqlparameter = New OleDb.OleDbParameter() {New OleDb.OleDbParameter("?", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("?", OleDb.OleDbType.VarChar)}
        Conn = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        Command = New OleDb.OleDbCommand(sql, Conn)
        PARAMETER = sqlparameter IsNot Nothing
        If PARAMETER Then
            Command.Parameters.AddRange(sqlparameter)
        End If
        sqlparameter(0).Value = CType(e, Global.Storage.LookupState).Title
        sqlparameter(1).Value = CType(e, Global.Storage.LookupState).Caption
        If Command.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns False when the key matches no row, and True only if at least one row was removed.
    ''' </summary>
    Public Shared Function DeleteRecord(ByVal sort As Object) As Boolean
        Dim sql As String
        Dim Conn As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand
        sql = Localization.ResourceStrings.agff(32920) & CStr(sort) & Localization.ResourceStrings.agff(7972)
        Conn = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        Command = New OleDb.OleDbCommand(sql, Conn)
        If Command.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function NextCode() As String
        Dim Info As Global.Storage.LookupState
        Dim Code As Double
        Info = New Global.Storage.LookupState
        ' The counter record is read by a fixed key. If it is absent, it is inserted with a
        ' starting value so that Caption always holds a number to work from.
        Info = ReadRecord(Localization.ResourceStrings.agff(27592))
        If CStr(Info.Title) = "" Then
            Info.Title = Localization.ResourceStrings.agff(27592)
            Info.Caption = Localization.ResourceStrings.agff(32978)
            InsertRecord(Info)
        End If
        ' Val reads only leading numeric text, so a non-numeric Caption starts at 0. For example,
        ' with Caption "100" and codes 100 and 101 already present, the result is "102". The
        ' stored counter is not changed here.
        Code = Val(CStr(Info.Caption))
        Do While Code <= 90000000.0
            If Not Global.Data.OleDbDataAccess.ValueExists(Code.ToString()) Then
                Return Code.ToString()
            End If
            Code += 1
        Loop
        ' The empty result means every code up to 90000000 is already taken.
        Return ""
    End Function

    Public Shared Sub BumpVersion()
        Dim Info As Global.Storage.LookupState
        Info = New Global.Storage.LookupState
        Info = ReadRecord(Localization.ResourceStrings.agff(27592))
        If CStr(Info.Title) = "" Then
            Info.Title = Localization.ResourceStrings.agff(27592)
            Info.Caption = Localization.ResourceStrings.agff(32978)
            InsertRecord(Info)
        End If
        ' Caption "100" becomes "101" and is written back under the same Title key.
        Info.Caption = (Val(CStr(Info.Caption)) + 1).ToString()
        UpdateRecord(Info)
    End Sub

#End Region

End Class
End Namespace
