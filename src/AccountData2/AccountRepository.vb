' Reads and writes account records in a MySQL database and returns them as DataTable or
' AccountInfo values. The methods come in two groups. The fixed-column group takes its connection
' from Settings2.Slot11 and binds AccountInfo properties by hand. The generic group builds column
' lists, placeholders and parameter types from the index-aligned arrays AccountInfo.PrimaryLabels,
' SecondaryLabels and TertiaryLabels, and uses a connection supplied by the caller. Every method
' is Shared and builds its own command, so there is no state shared between calls. Query text is
' assembled from ResourceStrings.agff fragments, with caller values either escaped or bound as
' parameters.
Imports MySql.Data.MySqlClient
Imports UserAccounts
Imports Localization
Imports AppCore

Namespace AccountData2
    ''' <summary>
    ''' Stateless helper class; every member is Shared, so no instance is ever needed.
    ''' </summary>
    Friend Class AccountRepository

        ''' <summary>
        ''' Both arguments must be DateTimePicker controls; any other object makes the CType cast
        ''' throw InvalidCastException before a query is built.
        ''' </summary>
        Public Shared Function QueryTableByDates(ByVal 开始日期 As Object, ByVal 结束日期 As Object) As DataTable
            Dim dt As DataTable
            Dim 名称, sql As String
            Dim Conn As MySqlConnection
            Conn = Settings2.Slot11.GetMySqlConnection()
            ' Both picker values are formatted with the same resource format string, so the start
            ' and end dates reach the query text in an identical layout.
            sql = ResourceStrings.agff(18666) & Format(CType(开始日期, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(14302) & Format(CType(结束日期, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(7972)
            名称 = ResourceStrings.agff(14320)
            ' FillDataTable swallows query errors, so a failed query reaches the caller as an
            ' empty table, not an exception.
            dt = FillDataTable(sql, 名称, Conn)
            Return dt
        End Function

        ''' <summary>
        ''' Runs the select through a data adapter and returns the table that Fill stores under the
        ''' given name in a fresh DataSet.
        ''' </summary>
        Public Shared Function FillDataTable(ByVal sql As Object, ByVal 名称 As Object, ByVal Conn As Object) As DataTable
            Dim dta As MySqlDataAdapter
            Dim dts As DataSet
            Dim dt As DataTable
            Dim 语句 As String
            Dim cmd As MySqlCommand
            dta = New MySqlDataAdapter()
            dts = New DataSet()
            dt = New DataTable()
            语句 = CStr(sql)
            cmd = New MySqlCommand(语句, CType(Conn, MySqlConnection))
            Try
                dta.SelectCommand = cmd
                ' A data adapter opens a closed connection for the fill and closes it again, so
                ' this method also works with a connection that is not open.
                dta.Fill(dts, CStr(名称))
                dt = dts.Tables(CStr(名称))
                Return dt
            Catch ex As Exception
                ' On any exception the empty DataTable created above is returned, so callers
                ' cannot tell a failure from a query with zero rows.
                Return dt
            End Try
        End Function

        ''' <summary>
        ''' Returns True when the query built around the escaped argument yields at least one row;
        ''' only the first row is looked at.
        ''' </summary>
        Public Shared Function AccountExists(ByVal 账号 As Object) As Boolean
            Dim result As Boolean
            Dim Conn As MySqlConnection
            Dim sql As String
            Dim cmd As MySqlCommand
            Dim dr As MySqlDataReader
            Conn = Settings2.Slot11.GetMySqlConnection()
            ' The argument is escaped before it is spliced between the two fragments, so quotes
            ' inside it do not end the literal early.
            sql = ResourceStrings.agff(18780) & MySqlHelper.EscapeString(CStr(账号)) & ResourceStrings.agff(7972)
            cmd = New MySqlCommand(sql, Conn)
            dr = cmd.ExecuteReader()
            ' The reader is closed on both branches because MySqlConnection allows only one open
            ' reader at a time, and later commands on the same connection would fail otherwise.
            If dr.Read() = True Then
                dr.Close()
                result = True
            Else
                dr.Close()
                result = False
            End If
            Return result
        End Function

        ''' <summary>
        ''' Fills an AccountInfo from the first matching row. The columns are read by position (0 to
        ''' 5), so the select text must return them in that order.
        ''' </summary>
        Public Shared Function LoadAccount(ByVal 编号 As Object) As AccountInfo
            Dim result As AccountInfo
            Dim 信息 As AccountInfo
            Dim Conn As MySqlConnection
            Dim sql As String
            Dim cmd As MySqlCommand
            Dim dr As MySqlDataReader
            信息 = New AccountInfo
            Conn = Settings2.Slot11.GetMySqlConnection()
            sql = ResourceStrings.agff(18840) & MySqlHelper.EscapeString(CStr(编号)) & ResourceStrings.agff(7972)
            cmd = New MySqlCommand(sql, Conn)
            dr = cmd.ExecuteReader()
            ' CInt and CStr throw on a database null, so every one of these six columns must hold
            ' a value in the returned row.
            If dr.Read() = True Then
                信息.SerialNumber = CInt(dr.GetValue(0))
                信息.RegistrationDate = CStr(dr.GetValue(1))
                信息.ExpiryDate = CStr(dr.GetValue(2))
                信息.ZhangHao = CStr(dr.GetValue(3))
                信息.Password = CStr(dr.GetValue(4))
                信息.YouXiang = CStr(dr.GetValue(5))
                dr.Close()
                result = 信息
            Else
                dr.Close()
                ' When no row matches, the new AccountInfo is returned with default field values,
                ' not Nothing; callers must check its fields to detect a miss.
                result = 信息
            End If
            Return result
        End Function

        ''' <summary>
        ''' Inserts an account from an AccountInfo; SerialNumber is not bound, so only the five
        ''' fields below are written.
        ''' </summary>
        Public Shared Function SaveAccount(ByVal 信息 As Object) As Boolean
            Dim sql As String
            Dim Parameters() As MySqlParameter
            Dim Conn As MySqlConnection
            Dim cmd As MySqlCommand
            sql = ResourceStrings.agff(18938)
            ' Positions 0 to 4 are assigned below in a fixed order (RegistrationDate, ExpiryDate,
            ' ZhangHao, Password, YouXiang), which must match the placeholder names in the SQL
            ' text.
            Parameters = New MySqlParameter() {New MySqlParameter(ResourceStrings.agff(17854), MySqlDbType.VarChar), New MySqlParameter(ResourceStrings.agff(19074), MySqlDbType.VarChar), New MySqlParameter(ResourceStrings.agff(14694), MySqlDbType.VarChar), New MySqlParameter(ResourceStrings.agff(19088), MySqlDbType.VarChar), New MySqlParameter(ResourceStrings.agff(19098), MySqlDbType.VarChar)}
            Conn = Settings2.Slot11.GetMySqlConnection()
            cmd = New MySqlCommand(sql, Conn)
            If Parameters IsNot Nothing Then
                cmd.Parameters.AddRange(Parameters)
            End If
            ' The array holds the same objects added to the command, so setting Value after
            ' AddRange still reaches the command.
            Parameters(0).Value = CType(信息, AccountInfo).RegistrationDate
            Parameters(1).Value = CType(信息, AccountInfo).ExpiryDate
            Parameters(2).Value = CType(信息, AccountInfo).ZhangHao
            Parameters(3).Value = CType(信息, AccountInfo).Password
            Parameters(4).Value = CType(信息, AccountInfo).YouXiang

            ' Success means at least one row was affected; a statement that matches nothing
            ' returns False rather than throwing.
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Same five parameters and bindings as SaveAccount; only the SQL text taken from the
        ''' resources differs.
        ''' </summary>
        Public Shared Function UpdateAccount(ByVal 信息 As Object) As Boolean
            Dim sql As String
            Dim Parameters() As MySqlParameter
            Dim Conn As MySqlConnection
            Dim cmd As MySqlCommand
            sql = ResourceStrings.agff(19108)
            Parameters = New MySqlParameter() {New MySqlParameter(ResourceStrings.agff(17854), MySqlDbType.VarChar), New MySqlParameter(ResourceStrings.agff(19074), MySqlDbType.VarChar), New MySqlParameter(ResourceStrings.agff(14694), MySqlDbType.VarChar), New MySqlParameter(ResourceStrings.agff(19088), MySqlDbType.VarChar), New MySqlParameter(ResourceStrings.agff(19098), MySqlDbType.VarChar)}
            Conn = Settings2.Slot11.GetMySqlConnection()
            cmd = New MySqlCommand(sql, Conn)
            If Parameters IsNot Nothing Then
                cmd.Parameters.AddRange(Parameters)
            End If
            Parameters(0).Value = CType(信息, AccountInfo).RegistrationDate
            Parameters(1).Value = CType(信息, AccountInfo).ExpiryDate
            Parameters(2).Value = CType(信息, AccountInfo).ZhangHao
            Parameters(3).Value = CType(信息, AccountInfo).Password
            Parameters(4).Value = CType(信息, AccountInfo).YouXiang

            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Returns True only if the statement built around the escaped argument affected at least
        ''' one row.
        ''' </summary>
        Public Shared Function DeleteAccount(ByVal 编号 As Object) As Boolean
            Dim sql As String
            Dim Conn As MySqlConnection
            Dim cmd As MySqlCommand
            sql = ResourceStrings.agff(19252) & MySqlHelper.EscapeString(CStr(编号)) & ResourceStrings.agff(7972)
            Conn = Settings2.Slot11.GetMySqlConnection()
            cmd = New MySqlCommand(sql, Conn)

            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Builds the select list from PrimaryLabels starting at index 1, so the label at index 0
        ''' is left out of the result columns.
        ''' </summary>
        Public Shared Function SearchAccounts(ByVal 开始日期 As Object, ByVal 结束日期 As Object, ByVal Conn As Object) As DataTable
            Dim 名称 As String = ""
            Dim sql As String = ""
            Dim 字段 As String = ""
            Dim 最大 As Integer = AccountInfo.PrimaryLabels.Length - 1

            ' With five labels, 最大 is 4, so labels 1 to 4 are joined and the separator goes after
            ' 1, 2 and 3 only; a single label leaves the list empty.
            For i As Integer = 1 To 最大
                If i <> 最大 Then
                    字段 = 字段 & AccountInfo.PrimaryLabels(i) & ResourceStrings.agff(15006)
                Else
                    字段 = 字段 & AccountInfo.PrimaryLabels(i)
                End If
            Next

            sql = ResourceStrings.agff(15012) & 字段 & ResourceStrings.agff(19306) & Format(CType(开始日期, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(14302) & Format(CType(结束日期, DateTimePicker).Value, ResourceStrings.agff(4084)) & ResourceStrings.agff(7972)
            名称 = ResourceStrings.agff(14320)
            ' The caller's connection goes straight to FillDataTable, which also accepts a closed
            ' connection.
            Return FillDataTable(sql, 名称, Conn)
        End Function

        ''' <summary>
        ''' Same single-row existence check as AccountExists, but on a caller-supplied connection
        ''' that must already be open for ExecuteReader.
        ''' </summary>
        Public Shared Function RecordExists(ByVal 条件 As Object, ByVal Conn As Object) As Boolean
            Dim result As Boolean
            Dim sql As String
            Dim cmd As MySqlCommand
            Dim dr As MySqlDataReader
            sql = ResourceStrings.agff(19366) & MySqlHelper.EscapeString(CStr(条件)) & ResourceStrings.agff(7972)
            cmd = New MySqlCommand(sql, CType(Conn, MySqlConnection))
            dr = cmd.ExecuteReader()
            If dr.Read() = True Then
                dr.Close()
                result = True
            Else
                dr.Close()
                result = False
            End If
            Return result
        End Function

        ''' <summary>
        ''' Unlike SaveEntity, this includes index 0 in the select list, and it copies column j into
        ''' the property named by SecondaryLabels(j).
        ''' </summary>
        Public Shared Function MapRowToAccount(ByVal 条件 As Object, ByVal Conn As Object) As AccountInfo
            Dim result As AccountInfo
            Dim 信息 As AccountInfo
            Dim 类型 As Type
            Dim 字段 As String
            Dim 最大 As Integer
            Dim sql As String
            Dim cmd As MySqlCommand
            Dim dr As MySqlDataReader
            信息 = New AccountInfo
            类型 = GetType(AccountInfo)
            字段 = ""
            最大 = AccountInfo.PrimaryLabels.Length - 1

            ' With four labels, 最大 is 3 and the list is labels 0, 1, 2, 3 with separators after
            ' the first three.
            For i As Integer = 0 To 最大
                If i <> 最大 Then
                    字段 = 字段 & AccountInfo.PrimaryLabels(i) & ResourceStrings.agff(15006)
                Else
                    字段 = 字段 & AccountInfo.PrimaryLabels(i)
                End If
            Next

            sql = ResourceStrings.agff(15012) & 字段 & ResourceStrings.agff(19426) & MySqlHelper.EscapeString(CStr(条件)) & ResourceStrings.agff(7972)
            cmd = New MySqlCommand(sql, CType(Conn, MySqlConnection))
            dr = cmd.ExecuteReader()
            If dr.Read() = True Then
                ' SetValue receives the raw reader value, so each property's type must accept what
                ' the column returns; a database null arrives as DBNull.
                For j As Integer = 0 To 最大
                    类型.GetProperty(AccountInfo.SecondaryLabels(j)).SetValue(信息, dr.GetValue(j), Nothing)
                Next
                dr.Close()
                result = 信息
            Else
                dr.Close()
                result = 信息
            End If
            Return result
        End Function

        ''' <summary>
        ''' Inserts an entity using labels 1 to 最大. The label at index 0 is skipped in the columns,
        ''' placeholders and values.
        ''' </summary>
        Public Shared Function SaveEntity(ByVal 实体 As Object, ByVal Conn As Object) As Boolean
            Dim 字段 As String = ""
            Dim 值 As String = ""
            Dim 最大 As Integer = AccountInfo.PrimaryLabels.Length - 1
            Dim sql As String
            Dim Parameters() As MySqlParameter
            Dim cmd As MySqlCommand
            Dim 类型 As Type

            ' Each placeholder is the agff(15206) prefix plus the label, the same name given to
            ' the parameter built below, so placeholders and parameters pair up by name.
            For i As Integer = 1 To 最大
                If i <> 最大 Then
                    字段 = 字段 & AccountInfo.PrimaryLabels(i) & ResourceStrings.agff(15006)
                    值 = 值 & ResourceStrings.agff(15206) & AccountInfo.PrimaryLabels(i) & ResourceStrings.agff(15006)
                Else
                    字段 = 字段 & AccountInfo.PrimaryLabels(i)
                    值 = 值 & ResourceStrings.agff(15206) & AccountInfo.PrimaryLabels(i)
                End If
            Next

            sql = ResourceStrings.agff(19470) & 字段 & ResourceStrings.agff(15250) & 值 & ResourceStrings.agff(15272)
            ' The array bound is 最大 - 1, so it holds 最大 entries, and label i fills slot i - 1; for
            ' example, labels 1 to 4 fill slots 0 to 3.
            Parameters = New MySqlParameter(最大 - 1) {}

            For i As Integer = 1 To 最大
                ' The TertiaryLabels entry picks the MySQL type: DateTime, VarChar, Int32, Decimal
                ' or MediumBlob. A slot is filled only when the entry equals one of these five
                ' compared strings.
                If AccountInfo.TertiaryLabels(i) = ResourceStrings.agff(15278) Then
                    Parameters(i - 1) = New MySqlParameter(ResourceStrings.agff(15206) & CStr(AccountInfo.PrimaryLabels(i)), MySqlDbType.DateTime)
                ElseIf AccountInfo.TertiaryLabels(i) = ResourceStrings.agff(14048) Then
                    Parameters(i - 1) = New MySqlParameter(ResourceStrings.agff(15206) & CStr(AccountInfo.PrimaryLabels(i)), MySqlDbType.VarChar)
                ElseIf AccountInfo.TertiaryLabels(i) = ResourceStrings.agff(15286) Then
                    Parameters(i - 1) = New MySqlParameter(ResourceStrings.agff(15206) & CStr(AccountInfo.PrimaryLabels(i)), MySqlDbType.Int32)
                ElseIf AccountInfo.TertiaryLabels(i) = ResourceStrings.agff(15296) Then
                    Parameters(i - 1) = New MySqlParameter(ResourceStrings.agff(15206) & CStr(AccountInfo.PrimaryLabels(i)), MySqlDbType.Decimal)
                ElseIf AccountInfo.TertiaryLabels(i) = ResourceStrings.agff(15306) Then
                    Parameters(i - 1) = New MySqlParameter(ResourceStrings.agff(15206) & CStr(AccountInfo.PrimaryLabels(i)), MySqlDbType.MediumBlob)
                End If
            Next

            cmd = New MySqlCommand(sql, CType(Conn, MySqlConnection))
            If Parameters IsNot Nothing Then
                cmd.Parameters.AddRange(Parameters)
            End If
            类型 = GetType(AccountInfo)

            For i As Integer = 1 To 最大
                ' Values are read by reflection from the property named in SecondaryLabels at the
                ' same index, which keeps the three label arrays aligned.
                Parameters(i - 1).Value = 类型.GetProperty(AccountInfo.SecondaryLabels(i)).GetValue(实体, Nothing)
            Next

            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Updates the entity's labelled columns 1 to 最大 for the rows chosen by the escaped
        ''' condition; the parameters are built exactly as in SaveEntity.
        ''' </summary>
        Public Shared Function UpdateEntity(ByVal 实体 As Object, ByVal 条件 As Object, ByVal Conn As Object) As Boolean
            Dim 集合 As String = ""
            Dim 最大 As Integer = AccountInfo.PrimaryLabels.Length - 1
            Dim sql As String
            Dim Parameters() As MySqlParameter
            Dim cmd As MySqlCommand
            Dim 类型 As Type

            ' Each assignment pairs a label with itself around the agff(15314) fragment; with
            ' labels 1 to 3, separators follow the first two entries only.
            For i As Integer = 1 To 最大
                If i <> 最大 Then
                    集合 = 集合 & AccountInfo.PrimaryLabels(i) & ResourceStrings.agff(15314) & AccountInfo.PrimaryLabels(i) & ResourceStrings.agff(15006)
                Else
                    集合 = 集合 & AccountInfo.PrimaryLabels(i) & ResourceStrings.agff(15314) & AccountInfo.PrimaryLabels(i)
                End If
            Next

            ' Only the condition is escaped into the text, while every column value goes through
            ' the parameters bound below.
            sql = ResourceStrings.agff(19504) & 集合 & ResourceStrings.agff(15364) & MySqlHelper.EscapeString(CStr(条件)) & ResourceStrings.agff(7972)
            Parameters = New MySqlParameter(最大 - 1) {}

            For i As Integer = 1 To 最大
                If AccountInfo.TertiaryLabels(i) = ResourceStrings.agff(15278) Then
                    Parameters(i - 1) = New MySqlParameter(ResourceStrings.agff(15206) & CStr(AccountInfo.PrimaryLabels(i)), MySqlDbType.DateTime)
                ElseIf AccountInfo.TertiaryLabels(i) = ResourceStrings.agff(14048) Then
                    Parameters(i - 1) = New MySqlParameter(ResourceStrings.agff(15206) & CStr(AccountInfo.PrimaryLabels(i)), MySqlDbType.VarChar)
                ElseIf AccountInfo.TertiaryLabels(i) = ResourceStrings.agff(15286) Then
                    Parameters(i - 1) = New MySqlParameter(ResourceStrings.agff(15206) & CStr(AccountInfo.PrimaryLabels(i)), MySqlDbType.Int32)
                ElseIf AccountInfo.TertiaryLabels(i) = ResourceStrings.agff(15296) Then
                    Parameters(i - 1) = New MySqlParameter(ResourceStrings.agff(15206) & CStr(AccountInfo.PrimaryLabels(i)), MySqlDbType.Decimal)
                ElseIf AccountInfo.TertiaryLabels(i) = ResourceStrings.agff(15306) Then
                    Parameters(i - 1) = New MySqlParameter(ResourceStrings.agff(15206) & CStr(AccountInfo.PrimaryLabels(i)), MySqlDbType.MediumBlob)
                End If
            Next

            cmd = New MySqlCommand(sql, CType(Conn, MySqlConnection))
            If Parameters IsNot Nothing Then
                cmd.Parameters.AddRange(Parameters)
            End If
            类型 = GetType(AccountInfo)

            For i As Integer = 1 To 最大
                ' Slot i - 1 gets the value of property SecondaryLabels(i), the same index-to-slot
                ' mapping as in SaveEntity.
                Parameters(i - 1).Value = 类型.GetProperty(AccountInfo.SecondaryLabels(i)).GetValue(实体, Nothing)
            Next

            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Returns True when the statement built around the escaped condition affected at least one
        ''' row; the connection must already be open.
        ''' </summary>
        Public Shared Function HasAffectedRows(ByVal 条件 As Object, ByVal Conn As Object) As Boolean
            Dim sql As String
            Dim cmd As MySqlCommand
            sql = ResourceStrings.agff(19542) & MySqlHelper.EscapeString(CStr(条件)) & ResourceStrings.agff(7972)
            cmd = New MySqlCommand(sql, CType(Conn, MySqlConnection))

            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

    End Class
End Namespace
