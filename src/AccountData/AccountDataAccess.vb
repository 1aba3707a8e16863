' Reads and writes rows of the MySQL table huiyuanjibenxinxi as Accounts.AccountRecord values
' through the MySql.Data client. QueryTable, AccountExists, ReadAccount, InsertAccount,
' UpdateAccount and DeleteAccount get their own connection from
' AppCore.Settings2.Slot11.GetMySqlConnection and work on a fixed set of columns. The other
' methods take the connection as an argument. Four of them build their column lists from the
' shared arrays PrefixParts, TitleParts and SuffixParts of AccountRecord: index 0 is skipped, and
' entry i pairs a column name, a property name and a type tag. Grid queries go through FillTable.
' Writes report success as at least one affected row.
Namespace AccountData
Class AccountDataAccess
    ''' <summary>
    ''' Both arguments must be DateTimePicker controls, or CType throws InvalidCastException. Each
    ''' picker's Value is formatted with agff(4084) and spliced as text into a LIKE pattern. The 关键词
    ''' pattern has wildcards on both sides. The 编号 pattern has only a leading wildcard, so it
    ''' matches 编号 values that end in the formatted text. The rows land in a DataTable named sc.
    ''' </summary>
    Public Shared Function QueryTable(ByVal guanjianci As Object, ByVal bianhao As Object) As DataTable

        Dim dt As DataTable
        Dim sql As String
        Dim conn As MySql.Data.MySqlClient.MySqlConnection
        conn = AppCore.Settings2.Slot11.GetMySqlConnection()
        sql = "select * from huiyuanjibenxinxi where 关键词 like '%" & Format(CType(guanjianci, DateTimePicker).Value, Localization.ResourceStrings.agff(4084)) & "%' and 编号 like '%" & Format(CType(bianhao, DateTimePicker).Value, Localization.ResourceStrings.agff(4084)) & "'"

        Dim tablename As String = "sc"
        dt = FillTable(sql, tablename, conn)
        Return dt
    End Function
    ''' <summary>
    ''' Runs strSql on conn and returns the table that the adapter created under the name in da. If
    ''' Fill or the table lookup throws, the exception is swallowed and the empty DataTable made
    ''' before the Try is returned, so callers see zero rows instead of an error. The casts of
    ''' strSql and conn happen before the Try and still throw.
    ''' </summary>
    Public Shared Function FillTable(ByVal strSql As Object, ByVal da As Object, ByVal conn As Object) As DataTable
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim mySqlDa As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim dataSet As DataSet
        Dim dt As DataTable
        Dim sqlText As String
        mySqlDa = New MySql.Data.MySqlClient.MySqlDataAdapter
        dataSet = New DataSet
        dt = New DataTable
        sqlText = CStr(strSql)
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sqlText, CType(conn, MySql.Data.MySqlClient.MySqlConnection))
        Try
            mySqlDa.SelectCommand = cmd
            mySqlDa.Fill(dataSet, CStr(da))
            dt = dataSet.Tables(CStr(da))
            Return dt
        Catch ex As Exception
            Return dt
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the select on 编号 yields at least one row. Only the first row is read, so
    ''' duplicate 编号 values still give True.
    ''' </summary>
    Public Shared Function AccountExists(ByVal bianhao As Object) As Boolean
        Dim Conn As MySql.Data.MySqlClient.MySqlConnection
        Dim strSQL As String
        Dim Comm As MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim bPlat As Boolean
        Conn = AppCore.Settings2.Slot11.GetMySqlConnection()
        strSQL = "select * from huiyuanjibenxinxi where 编号=?bianhao"
        Comm = New MySql.Data.MySqlClient.MySqlCommand(strSQL, Conn)
        Comm.Parameters.AddWithValue("?bianhao", CStr(bianhao))
        dr = Comm.ExecuteReader
        If dr.Read() Then
            bPlat = True
        Else
            bPlat = False
        End If
        dr.Close()

        Return bPlat
    End Function
    ''' <summary>
    ''' Fills the record from the first matching row by column position, not by name. Ordinals 0 to
    ''' 3 of select * go to SequenceNumber, RegistrationDate, ZhangHao and Identifier, so the result
    ''' depends on the table's column order. A NULL in any of these columns makes CInt, CDate or
    ''' CStr throw. When no row matches, the new record comes back with default property values.
    ''' </summary>
    Public Shared Function ReadAccount(ByVal bianhao As Object) As Accounts.AccountRecord
        Dim Conn As MySql.Data.MySqlClient.MySqlConnection
        Dim strSQL As String
        Dim Comm As MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim dc As Accounts.AccountRecord


        Conn = AppCore.Settings2.Slot11.GetMySqlConnection()
        dc = New Accounts.AccountRecord

        strSQL = "select * from huiyuanjibenxinxi where 编号=?bianhao"
        Comm = New MySql.Data.MySqlClient.MySqlCommand(strSQL, Conn)
        Comm.Parameters.AddWithValue("?bianhao", CStr(bianhao))
        dr = Comm.ExecuteReader

        If dr.Read() Then
            dc.SequenceNumber = CInt(dr.GetValue(0))

            dc.RegistrationDate = CDate(dr.GetValue(1))

            dc.ZhangHao = CStr(dr.GetValue(2))
            dc.Identifier = CStr(dr.GetValue(3))
            dr.Close()
            Return dc
        Else
            dr.Close()
        End If


        Return dc
    End Function
    ''' <summary>
    ''' dc must be an Accounts.AccountRecord, or each CType below throws. Returns True when the
    ''' insert affects at least one row.
    ''' </summary>
    Public Shared Function InsertAccount(ByVal dc As Object) As Boolean
        Dim Conn As MySql.Data.MySqlClient.MySqlConnection
        Dim sqlStr As String
        Dim Comm As MySql.Data.MySqlClient.MySqlCommand
        Dim myParams As MySql.Data.MySqlClient.MySqlParameter()
        Dim bData As Boolean
        sqlStr = "insert into huiyuanjibenxinxi(序号,注册日期,账号,识别码) values(?xuhao,?zhuceriqi,?zhanghao,?shibiema)"
        myParams = {
                 New MySql.Data.MySqlClient.MySqlParameter("?xuhao", MySql.Data.MySqlClient.MySqlDbType.Int32),
                 New MySql.Data.MySqlClient.MySqlParameter("?zhuceriqi", MySql.Data.MySqlClient.MySqlDbType.DateTime),
                 New MySql.Data.MySqlClient.MySqlParameter("?zhanghao", MySql.Data.MySqlClient.MySqlDbType.VarChar),
                 New MySql.Data.MySqlClient.MySqlParameter("?shibiema", MySql.Data.MySqlClient.MySqlDbType.VarChar)
        }
        Conn = AppCore.Settings2.Slot11.GetMySqlConnection()
        Comm = New MySql.Data.MySqlClient.MySqlCommand(sqlStr, Conn)
        bData = myParams IsNot Nothing
        If bData Then
            Comm.Parameters.AddRange(myParams)
        End If

        ' Index i here is the parameter created at position i in the array above. So slots 0 to 3
        ' bind ?xuhao, ?zhuceriqi, ?zhanghao and ?shibiema to SequenceNumber, RegistrationDate,
        ' ZhangHao and Identifier.
        myParams(0).Value = CType(dc, Accounts.AccountRecord).SequenceNumber
        myParams(1).Value = CType(dc, Accounts.AccountRecord).RegistrationDate
        myParams(2).Value = CType(dc, Accounts.AccountRecord).ZhangHao
        myParams(3).Value = CType(dc, Accounts.AccountRecord).Identifier

        If Comm.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Rewrites 注册日期, 账号 and 识别码 of the row whose 序号 equals the record's SequenceNumber; 序号 itself
    ''' is not changed. Returns False when the affected-row count is 0, for example when no row has
    ''' that 序号.
    ''' </summary>
    Public Shared Function UpdateAccount(ByVal dc As Object) As Boolean
        Dim Conn As MySql.Data.MySqlClient.MySqlConnection
        Dim sqlStr As String
        Dim Comm As MySql.Data.MySqlClient.MySqlCommand
        Dim myParams As MySql.Data.MySqlClient.MySqlParameter()
        Dim bData As Boolean
        sqlStr = "update huiyuanjibenxinxi set 注册日期=?zhuceriqi,账号=?zhanghao,识别码=?shibiema where 序号=?xuhao "
        myParams = {
                 New MySql.Data.MySqlClient.MySqlParameter("?xuhao", MySql.Data.MySqlClient.MySqlDbType.Int32),
                 New MySql.Data.MySqlClient.MySqlParameter("?zhuceriqi", MySql.Data.MySqlClient.MySqlDbType.DateTime),
                 New MySql.Data.MySqlClient.MySqlParameter("?zhanghao", MySql.Data.MySqlClient.MySqlDbType.VarChar),
                 New MySql.Data.MySqlClient.MySqlParameter("?shibiema", MySql.Data.MySqlClient.MySqlDbType.VarChar)
        }
        Conn = AppCore.Settings2.Slot11.GetMySqlConnection()
        Comm = New MySql.Data.MySqlClient.MySqlCommand(sqlStr, Conn)
        bData = myParams IsNot Nothing
        If bData Then
            Comm.Parameters.AddRange(myParams)
        End If

        myParams(0).Value = CType(dc, Accounts.AccountRecord).SequenceNumber
        myParams(1).Value = CType(dc, Accounts.AccountRecord).RegistrationDate
        myParams(2).Value = CType(dc, Accounts.AccountRecord).ZhangHao
        myParams(3).Value = CType(dc, Accounts.AccountRecord).Identifier

        If Comm.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Removes every row whose 编号 equals the argument exactly. Returns True if at least one row
    ''' went, False when none matched.
    ''' </summary>
    Public Shared Function DeleteAccount(ByVal bianhao As Object) As Boolean
        Dim Conn As MySql.Data.MySqlClient.MySqlConnection
        Dim strSQL As String
        Dim Comm As MySql.Data.MySqlClient.MySqlCommand

        strSQL = "delete  from huiyuanjibenxinxi where 编号=?bianhao"
        Conn = AppCore.Settings2.Slot11.GetMySqlConnection()
        Comm = New MySql.Data.MySqlClient.MySqlCommand(strSQL, Conn)
        Comm.Parameters.AddWithValue("?bianhao", CStr(bianhao))
        If Comm.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Returns the largest 编号 among rows whose 编号 contains bianhao, read as a 32-bit integer and
    ''' widened to Long. With no matching rows, max yields one row holding NULL, and GetInt32 then
    ''' throws. The catch turns that, and any other error, into 0.
    ''' </summary>
    Public Shared Function GetFirstInt(ByVal bianhao As Object, ByVal conn As Object) As Long
        Dim strSQL As String
        Dim Comm As MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim temp As Long
        temp = 0

        Try
            strSQL = "select max(编号) from huiyuanjibenxinxi where 编号 like ?bianhao"
            Comm = New MySql.Data.MySqlClient.MySqlCommand(strSQL, CType(conn, MySql.Data.MySqlClient.MySqlConnection))
            ' The wildcards go into the parameter value, not the SQL text. So bianhao is matched
            ' as literal text, apart from any % or _ characters it contains.
            Comm.Parameters.AddWithValue("?bianhao", "%" & CStr(bianhao) & "%")
            dr = Comm.ExecuteReader
            If dr.Read() Then
                temp = dr.GetInt32(0)
                dr.Close()
                Return temp
            Else
                dr.Close()
                Return temp
            End If
        Catch ex As Exception
            ' dr is still Nothing if the failure came before ExecuteReader returned. The Close
            ' call is therefore wrapped in its own Try, and any error from it is ignored.
            Try
                dr.Close()
            Catch ex2 As Exception
            End Try
            Return temp
        End Try
    End Function
    ''' <summary>
    ''' How many accounts were registered from the machine with this identifier (识别码); 0 on any
    ''' error.
    ''' </summary>
    Public Shared Function CountByIdentifier(ByVal shibiema As Object, ByVal conn As Object) As Long
        Try
            Dim Comm As New MySql.Data.MySqlClient.MySqlCommand("select count(*) from huiyuanjibenxinxi where 识别码=?shibiema", CType(conn, MySql.Data.MySqlClient.MySqlConnection))
            Comm.Parameters.AddWithValue("?shibiema", CStr(shibiema))
            ' count(*) comes back boxed, and CLng turns it into the Long result.
            Return CLng(Comm.ExecuteScalar())
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' shaixuanshuliebiao and cx must be DateTimePicker controls, and t must be a MySqlConnection,
    ''' which FillTable casts outside its Try. The select list holds the PrefixParts entries from
    ''' index 1 on, comma-joined with no trailing comma. For PrefixParts of length 4, last is 3 and
    ''' the list is PrefixParts(1),PrefixParts(2),PrefixParts(3). agff(18154) and the two formatted
    ''' dates complete the statement, and the second date is matched as a suffix of 编号.
    ''' </summary>
    Public Shared Function SearchTable(ByVal shaixuanshuliebiao As Object, ByVal cx As Object, ByVal t As Object) As DataTable
        Dim strSql As String
        Dim dt As DataTable
        Dim netsc As String
        Dim sc As String
        Dim i As Integer
        Dim last As Integer

        sc = ""
        strSql = ""
        netsc = ""
        last = Accounts.AccountRecord.PrefixParts.Length - 1

        ' When PrefixParts has a single element, last is 0, this loop does not run, and the select
        ' list is empty.
        For i = 1 To last
            If i <> last Then
                netsc = String.Concat(netsc, Accounts.AccountRecord.PrefixParts(i), ",")
            Else
                netsc = netsc & Accounts.AccountRecord.PrefixParts(i)
            End If
        Next

        strSql = "select " & netsc & Localization.ResourceStrings.agff(18154) & Format(CType(shaixuanshuliebiao, DateTimePicker).Value, Localization.ResourceStrings.agff(4084)) & "%' and 编号 like '%" & Format(CType(cx, DateTimePicker).Value, Localization.ResourceStrings.agff(4084)) & "'"
        sc = "sc"

        dt = FillTable(strSql, sc, t)
        Return dt
    End Function
    ''' <summary>
    ''' Builds the statement from agff(18228), then bianhao passed through MySqlHelper.EscapeString,
    ''' then a closing quote. Quotes inside bianhao are escaped and cannot end the literal. Returns
    ''' True if the statement yields any row; the reader is closed in both branches before
    ''' returning.
    ''' </summary>
    Public Shared Function CheckRecord(ByVal bianhao As Object, ByVal conn As Object) As Boolean
        Dim strSQL As String
        Dim Comm As MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim bPlat As Boolean
        strSQL = Localization.ResourceStrings.agff(18228) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(bianhao)) & "'"
        Comm = New MySql.Data.MySqlClient.MySqlCommand(strSQL, CType(conn, MySql.Data.MySqlClient.MySqlConnection))
        dr = Comm.ExecuteReader
        If dr.Read() Then
            dr.Close()
            bPlat = True
        Else
            dr.Close()
            bPlat = False
        End If

        Return bPlat
    End Function
    ''' <summary>
    ''' Selects the PrefixParts(1..last) columns of the row whose 编号 equals cxi and copies them into
    ''' a new AccountRecord by reflection. Reader ordinal u - 1 holds column PrefixParts(u) and goes
    ''' to the property named TitleParts(u). For example, with last = 3, ordinal 0 fills
    ''' TitleParts(1) and ordinal 2 fills TitleParts(3). TitleParts needs at least last + 1 entries,
    ''' each naming a public property of AccountRecord. With no matching row, the record keeps its
    ''' defaults.
    ''' </summary>
    Public Shared Function LoadAccountByFilter(ByVal cxi As Object, ByVal conn As Object) As Accounts.AccountRecord
        Dim strSql As String
        Dim netsc As String
        Dim i As Integer
        Dim last As Integer
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim u As Integer
        Dim _uk As System.Type
        Dim _param As Accounts.AccountRecord

        _param = New Accounts.AccountRecord
        _uk = GetType(Accounts.AccountRecord)
        netsc = ""
        last = Accounts.AccountRecord.PrefixParts.Length - 1

        For i = 1 To last
            If i <> last Then
                netsc = String.Concat(netsc, Accounts.AccountRecord.PrefixParts(i), ",")
            Else
                netsc = netsc & Accounts.AccountRecord.PrefixParts(i)
            End If
        Next

        strSql = "select " & netsc & " from huiyuanjibenxinxi where 编号=?bianhao"

        cmd = New MySql.Data.MySqlClient.MySqlCommand(strSql, CType(conn, MySql.Data.MySqlClient.MySqlConnection))
        cmd.Parameters.AddWithValue("?bianhao", CStr(cxi))
        dr = cmd.ExecuteReader

        If dr.Read() Then
            For u = 1 To last
                _uk.GetProperty(Accounts.AccountRecord.TitleParts(u)).SetValue(_param, dr.GetValue(u - 1), Nothing)
            Next
        End If
        dr.Close()
        Return _param
    End Function
    ''' <summary>
    ''' Inserts _param as one row. Both the column list and the ?-named placeholders come from
    ''' PrefixParts(1..last), so parameter ?X binds column X. For last = 2 the text is insert into
    ''' huiyuanjibenxinxi(P1,P2) values (?P1,?P2), where P1 is PrefixParts(1). _param must be an
    ''' AccountRecord; its property TitleParts(i) supplies the value for column PrefixParts(i).
    ''' </summary>
    Public Shared Function ApplyParameters(ByVal _param As Object, ByVal conn As Object) As Boolean
        Dim myParams As MySql.Data.MySqlClient.MySqlParameter()
        Dim Comm As MySql.Data.MySqlClient.MySqlCommand
        Dim _type As System.Type
        Dim i As Integer
        Dim last As Integer
        Dim sqlStr As String
        Dim ways As String
        Dim bx As Integer
        Dim t As String

        t = ""
        sqlStr = ""
        last = Accounts.AccountRecord.PrefixParts.Length - 1

        For i = 1 To last
            If i <> last Then
                t = String.Concat(t, Accounts.AccountRecord.PrefixParts(i), ",")
                sqlStr = String.Concat(sqlStr, "?", Accounts.AccountRecord.PrefixParts(i), ",")
            Else
                t = t & Accounts.AccountRecord.PrefixParts(i)
                sqlStr = String.Concat(sqlStr, "?", Accounts.AccountRecord.PrefixParts(i))
            End If
        Next

        ways = "insert into huiyuanjibenxinxi(" & t & ") values (" & sqlStr & ")"

        ' The array has last slots, numbered 0 to last - 1, so slot i - 1 belongs to column i.
        ' SuffixParts(i) is compared with five agff strings to pick DateTime, VarChar, Int32,
        ' Decimal or MediumBlob. Each SuffixParts entry from 1 to last has to equal one of them,
        ' or its slot stays Nothing.
        myParams = New MySql.Data.MySqlClient.MySqlParameter(last - 1) {}
        For i = 1 To last
            If Accounts.AccountRecord.SuffixParts(i) = Localization.ResourceStrings.agff(15278) Then
                myParams(i - 1) = New MySql.Data.MySqlClient.MySqlParameter("?" & CStr(Accounts.AccountRecord.PrefixParts(i)), MySql.Data.MySqlClient.MySqlDbType.DateTime)
            ElseIf Accounts.AccountRecord.SuffixParts(i) = Localization.ResourceStrings.agff(14048) Then
                myParams(i - 1) = New MySql.Data.MySqlClient.MySqlParameter("?" & CStr(Accounts.AccountRecord.PrefixParts(i)), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            ElseIf Accounts.AccountRecord.SuffixParts(i) = Localization.ResourceStrings.agff(15286) Then
                myParams(i - 1) = New MySql.Data.MySqlClient.MySqlParameter("?" & CStr(Accounts.AccountRecord.PrefixParts(i)), MySql.Data.MySqlClient.MySqlDbType.Int32)
            ElseIf Accounts.AccountRecord.SuffixParts(i) = Localization.ResourceStrings.agff(15296) Then
                myParams(i - 1) = New MySql.Data.MySqlClient.MySqlParameter("?" & CStr(Accounts.AccountRecord.PrefixParts(i)), MySql.Data.MySqlClient.MySqlDbType.Decimal)
            ElseIf Accounts.AccountRecord.SuffixParts(i) = Localization.ResourceStrings.agff(15306) Then
                myParams(i - 1) = New MySql.Data.MySqlClient.MySqlParameter("?" & CStr(Accounts.AccountRecord.PrefixParts(i)), MySql.Data.MySqlClient.MySqlDbType.MediumBlob)
            End If
        Next

        Comm = New MySql.Data.MySqlClient.MySqlCommand(ways, CType(conn, MySql.Data.MySqlClient.MySqlConnection))
        If myParams IsNot Nothing Then
            Comm.Parameters.AddRange(myParams)
        End If

        _type = GetType(Accounts.AccountRecord)
        For bx = 1 To last
            ' Values are read by reflection after the parameters are added. Slot bx - 1 again
            ' pairs with column PrefixParts(bx) and property TitleParts(bx).
            myParams(bx - 1).Value = _type.GetProperty(Accounts.AccountRecord.TitleParts(bx)).GetValue(_param, Nothing)
        Next

        If Comm.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Updates each row whose 编号 equals bianhao, setting each PrefixParts(i) column to the value of
    ''' _param's property TitleParts(i). For last = 2 the SET text is P1=?P1,P2=?P2. Parameter types
    ''' come from SuffixParts by the same five-way choice as in ApplyParameters.
    ''' </summary>
    Public Shared Function RunParameterizedQuery(ByVal _param As Object, ByVal bianhao As Object, ByVal conn As Object) As Boolean
        Dim myParams As MySql.Data.MySqlClient.MySqlParameter()
        Dim Comm As MySql.Data.MySqlClient.MySqlCommand
        Dim _type As System.Type
        Dim i As Integer
        Dim last As Integer
        Dim sqlStr As String
        Dim ways As String
        Dim bx As Integer

        sqlStr = ""
        last = Accounts.AccountRecord.PrefixParts.Length - 1

        For i = 1 To last
            If i <> last Then
                sqlStr = String.Concat(sqlStr, Accounts.AccountRecord.PrefixParts(i), "=?", Accounts.AccountRecord.PrefixParts(i), ",")
            Else
                sqlStr = String.Concat(sqlStr, Accounts.AccountRecord.PrefixParts(i), "=?", Accounts.AccountRecord.PrefixParts(i))
            End If
        Next

        ways = "update huiyuanjibenxinxi set " & sqlStr & " where 编号=?bianhao_key"

        myParams = New MySql.Data.MySqlClient.MySqlParameter(last - 1) {}
        For i = 1 To last
            If Accounts.AccountRecord.SuffixParts(i) = Localization.ResourceStrings.agff(15278) Then
                myParams(i - 1) = New MySql.Data.MySqlClient.MySqlParameter("?" & CStr(Accounts.AccountRecord.PrefixParts(i)), MySql.Data.MySqlClient.MySqlDbType.DateTime)
            ElseIf Accounts.AccountRecord.SuffixParts(i) = Localization.ResourceStrings.agff(14048) Then
                myParams(i - 1) = New MySql.Data.MySqlClient.MySqlParameter("?" & CStr(Accounts.AccountRecord.PrefixParts(i)), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            ElseIf Accounts.AccountRecord.SuffixParts(i) = Localization.ResourceStrings.agff(15286) Then
                myParams(i - 1) = New MySql.Data.MySqlClient.MySqlParameter("?" & CStr(Accounts.AccountRecord.PrefixParts(i)), MySql.Data.MySqlClient.MySqlDbType.Int32)
            ElseIf Accounts.AccountRecord.SuffixParts(i) = Localization.ResourceStrings.agff(15296) Then
                myParams(i - 1) = New MySql.Data.MySqlClient.MySqlParameter("?" & CStr(Accounts.AccountRecord.PrefixParts(i)), MySql.Data.MySqlClient.MySqlDbType.Decimal)
            ElseIf Accounts.AccountRecord.SuffixParts(i) = Localization.ResourceStrings.agff(15306) Then
                myParams(i - 1) = New MySql.Data.MySqlClient.MySqlParameter("?" & CStr(Accounts.AccountRecord.PrefixParts(i)), MySql.Data.MySqlClient.MySqlDbType.MediumBlob)
            End If
        Next

        Comm = New MySql.Data.MySqlClient.MySqlCommand(ways, CType(conn, MySql.Data.MySqlClient.MySqlConnection))
        If myParams IsNot Nothing Then
            Comm.Parameters.AddRange(myParams)
        End If
        ' The row key has its own name, ?bianhao_key. If 编号 is itself one of the PrefixParts
        ' columns, its new value binds to ?编号 while the old value still locates the row, so this
        ' update can change 编号.
        Comm.Parameters.AddWithValue("?bianhao_key", CStr(bianhao))

        _type = GetType(Accounts.AccountRecord)
        For bx = 1 To last
            myParams(bx - 1).Value = _type.GetProperty(Accounts.AccountRecord.TitleParts(bx)).GetValue(_param, Nothing)
        Next

        If Comm.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Runs agff(18478), then the escaped bianhao, then a closing quote, as a non-query. Returns
    ''' True when at least one row is affected. conn must be a MySqlConnection, or the CType throws.
    ''' </summary>
    Public Shared Function ExecuteStatement(ByVal bianhao As Object, ByVal conn As Object) As Boolean
        Dim strSQL As String
        Dim Comm As MySql.Data.MySqlClient.MySqlCommand

        strSQL = Localization.ResourceStrings.agff(18478) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(bianhao)) & "'"
        Comm = New MySql.Data.MySqlClient.MySqlCommand(strSQL, CType(conn, MySql.Data.MySqlClient.MySqlConnection))
        If Comm.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
End Class
End Namespace
