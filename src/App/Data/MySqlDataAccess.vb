' Reads and writes rows of the MySQL table VA_SaleK and maps them to and from LicenseInfo objects.
' Some methods get their connection from Settings2.Slot11.GetMySqlConnection and use fixed SQL
' with columns read by position. Others take a caller-supplied connection and build SQL from
' LicenseInfo.KeyTableA column names, KeyTableB property names and KeyTableC type tags, which must
' stay aligned index by index. Date-range queries hand their text to FillDataTable, the only
' method that catches exceptions; every other method lets database errors reach the caller. Every
' write method returns true when ExecuteNonQuery reports at least one affected row.
Imports MySql.Data.MySqlClient
Imports AppCore
Imports Licensing
Imports Localization

Namespace App.Data

    ''' <summary>
    ''' All members are Shared and the class keeps no fields, so each call builds its own command.
    ''' Parameters typed Object that are passed to MySqlCommand as a connection must be a
    ''' MySqlConnection at run time, or the late-bound conversion fails.
    ''' </summary>
    Friend Class MySqlDataAccess

        ''' <summary>
        ''' Both arguments must be DateTimePicker instances, or DirectCast throws
        ''' InvalidCastException. Each picker's value is formatted with the same resource format
        ''' string and placed between resource-fetched SQL fragments; the trailing "'" closes the
        ''' end-date literal.
        ''' </summary>
        Public Shared Function GetTableBetweenDates(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim myconn As MySqlConnection = Settings2.Slot11.GetMySqlConnection()
            Dim tsql As String = ResourceStrings.GetString(14168) & Format(DirectCast(startPicker, DateTimePicker).Value, ResourceStrings.GetString(4084)) & ResourceStrings.GetString(14302) & Format(DirectCast(endPicker, DateTimePicker).Value, ResourceStrings.GetString(4084)) & "'"
            Dim tableName As String = ResourceStrings.GetString(14320)
            ' Because FillDataTable catches every exception, a failing query comes back here as an
            ' empty table rather than an error.
            Dim dt As DataTable = FillDataTable(tsql, tableName, myconn)
            Return dt
        End Function

        ''' <summary>
        ''' Runs tsql through a MySqlDataAdapter into a new DataSet and returns the table registered
        ''' under tableName, with both names converted by CStr. Fill opens a closed connection
        ''' itself and closes it again afterwards, so the caller does not have to open myconn.
        ''' </summary>
        Public Shared Function FillDataTable(ByVal tsql As Object, ByVal tableName As Object, ByVal myconn As Object) As DataTable
            Dim thisda As New MySqlDataAdapter
            Dim ds As New DataSet
            Dim dt As New DataTable
            Dim sql As String = CStr(tsql)
            Dim cmd As MySqlCommand = New MySqlCommand(sql, myconn)

            Try
                thisda.SelectCommand = cmd
                thisda.Fill(ds, CStr(tableName))
                dt = ds.Tables(CStr(tableName))
                Return dt
            Catch ex As Exception
                Return dt
            End Try
        End Function

        ''' <summary>
        ''' Returns true when at least one VA_SaleK row has DaHuoH equal to the key converted to a
        ''' string. Only the first row is read. ExecuteReader needs an open connection, so the one
        ''' from Settings2.Slot11 must already be open.
        ''' </summary>
        Public Shared Function RecordExists(ByVal daHuoH As Object) As Boolean
            Dim myConnect As MySqlConnection = Settings2.Slot11.GetMySqlConnection()
            Dim sql As String = "select * from VA_SaleK where DaHuoH=?DaHuoH"
            Dim cmd As MySqlCommand = New MySqlCommand(sql, myConnect)
            ' The key is bound as a parameter, so it is sent as a value and never becomes part of
            ' the SQL text.
            cmd.Parameters.AddWithValue("?DaHuoH", Convert.ToString(daHuoH))
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            Dim ishaveData As Boolean = dr.Read
            ' The reader is closed on both branches before returning, because a MySqlConnection
            ' allows only one open reader at a time.
            If ishaveData Then
                dr.Close()
                Return True
            Else
                dr.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Loads the first matching row into a new LicenseInfo. When nothing matches, the same new
        ''' object comes back with its constructor defaults, never Nothing, so RecordExists is the
        ''' way to test for presence.
        ''' </summary>
        Public Shared Function ReadRecord(ByVal daHuoH As Object) As LicenseInfo
            Dim info As New LicenseInfo()
            Dim conn As MySqlConnection = Settings2.Slot11.GetMySqlConnection()
            Dim sql As String = "select * from VA_SaleK where DaHuoH=?DaHuoH"
            Dim cmd As MySqlCommand = New MySqlCommand(sql, conn)
            cmd.Parameters.AddWithValue("?DaHuoH", Convert.ToString(daHuoH))
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            Dim hasdata As Boolean = dr.Read
            If hasdata Then
                ' Columns are read by position. Column 0 is converted to Integer for SerialNumber,
                ' and columns 1 to 5 are converted to String in table order.
                info.SerialNumber = CInt(dr.GetValue(0))
                info.ZhangHao = CStr(dr.GetValue(1))
                info.DianNaoShiBieMa = CStr(dr.GetValue(2))
                info.DianNaoRiQi = CStr(dr.GetValue(3))
                info.AppId = CStr(dr.GetValue(4))
                info.AppDate = CStr(dr.GetValue(5))
                dr.Close()
                Return info
            Else
                dr.Close()
                Return info
            End If
        End Function

        ''' <summary>
        ''' Record must be a LicenseInfo, or DirectCast throws. The statement lists no column names,
        ''' so the six values are matched to table columns by position, and the table must have
        ''' exactly six columns.
        ''' </summary>
        Public Shared Function InsertRecord(ByVal record As Object) As Boolean
            Dim sql As String = "insert into VA_SaleK values (?id,?@CaoZuoYuanH,?@BuMenH,?@chrDaHuoH,?@chrGanKuanJinE,?9)"
            Dim parameters As MySqlParameter() = New MySqlParameter() _
                   {
                       New MySqlParameter("?id", MySqlDbType.VarChar),
                       New MySqlParameter("?@CaoZuoYuanH", MySqlDbType.VarChar),
                       New MySqlParameter("?@BuMenH", MySqlDbType.VarChar),
                       New MySqlParameter("?@chrDaHuoH", MySqlDbType.VarChar),
                       New MySqlParameter("?@chrGanKuanJinE", MySqlDbType.VarChar),
                       New MySqlParameter("?9", MySqlDbType.VarChar)
                   }
            Dim conn As MySqlConnection = Settings2.Slot11.GetMySqlConnection()
            Dim cmd As MySqlCommand = New MySqlCommand(sql, conn)
            If parameters IsNot Nothing Then
                cmd.Parameters.AddRange(parameters)
            End If
            ' Values are set after AddRange. This works because the command's collection holds
            ' these same parameter objects, so it sends whatever Value each array element holds at
            ' execution.
            parameters(0).Value = DirectCast(record, LicenseInfo).SerialNumber
            parameters(1).Value = DirectCast(record, LicenseInfo).ZhangHao
            parameters(2).Value = DirectCast(record, LicenseInfo).DianNaoShiBieMa
            parameters(3).Value = DirectCast(record, LicenseInfo).DianNaoRiQi
            parameters(4).Value = DirectCast(record, LicenseInfo).AppId
            parameters(5).Value = DirectCast(record, LicenseInfo).AppDate

            ' Assigning to the function name sets the return value: true when one or more rows
            ' were inserted.
            InsertRecord = cmd.ExecuteNonQuery > 0
        End Function

        ''' <summary>
        ''' The row is chosen by id, which is taken from SerialNumber. AppDate is not part of this
        ''' statement.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal record As Object) As Boolean
            Dim sql As String = "update VA_SaleK set caozuoyuanh = ?@CaoZuoYuanH,bumenh = ?@BuMenH,chrdahuoh = ?@chrDaHuoH,chrGanKuanJinE = ?@chrGanKuanJinE where id = ?id"
            ' An explicit upper bound of 4 means five elements. VB requires this to equal the
            ' number of initializer items, so adding a parameter means raising the bound too.
            Dim parameters As MySqlParameter() = New MySqlParameter(4) _
                  {
                      New MySqlParameter("?id", MySqlDbType.VarChar),
                      New MySqlParameter("?@CaoZuoYuanH", MySqlDbType.VarChar),
                      New MySqlParameter("?@BuMenH", MySqlDbType.VarChar),
                      New MySqlParameter("?@chrDaHuoH", MySqlDbType.VarChar),
                      New MySqlParameter("?@chrGanKuanJinE", MySqlDbType.VarChar)
                  }
            Dim conn As MySqlConnection = Settings2.Slot11.GetMySqlConnection()
            Dim cmd As MySqlCommand = New MySqlCommand(sql, conn)
            If parameters IsNot Nothing Then
                cmd.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = DirectCast(record, LicenseInfo).SerialNumber
            parameters(1).Value = DirectCast(record, LicenseInfo).ZhangHao
            parameters(2).Value = DirectCast(record, LicenseInfo).DianNaoShiBieMa
            parameters(3).Value = DirectCast(record, LicenseInfo).DianNaoRiQi
            parameters(4).Value = DirectCast(record, LicenseInfo).AppId

            UpdateRecord = cmd.ExecuteNonQuery > 0
        End Function

        ''' <summary>
        ''' Deletes every row whose DaHuoH equals the key as a string and returns true if any were
        ''' removed. The Slot11 connection must already be open.
        ''' </summary>
        Public Shared Function DeleteRecord(ByVal daHuoH As Object) As Boolean
            Dim sql As String = "delete from VA_SaleK where DaHuoH=?DaHuoH"
            Dim conn As MySqlConnection = Settings2.Slot11.GetMySqlConnection()
            Dim cmd As MySqlCommand = New MySqlCommand(sql, conn)
            cmd.Parameters.AddWithValue("?DaHuoH", Convert.ToString(daHuoH))
            DeleteRecord = cmd.ExecuteNonQuery > 0
        End Function

        ''' <summary>
        ''' Uses the same date-range pattern as GetTableBetweenDates, but with an explicit column
        ''' list and the caller's connection.
        ''' </summary>
        Public Shared Function QueryByFields(ByVal startPicker As Object, ByVal endPicker As Object, ByVal myconn As Object) As DataTable
            Dim tableName As String = ""
            Dim tsql As String = ""
            Dim FiledArray As String = ""
            ' The loop starts at 1, so KeyTableA(0) is left out. Example: names {a,b,c,d} give
            ' colums = 3 and FiledArray "b,c,d", with no comma after the last name. With a single
            ' name, colums is 0, the loop never runs and the list stays empty.
            Dim colums As Integer = LicenseInfo.KeyTableA.Length - 1
            For i As Integer = 1 To colums
                If Not (i = colums) Then
                    FiledArray = FiledArray & LicenseInfo.KeyTableA(i) & ","
                Else
                    FiledArray = FiledArray & LicenseInfo.KeyTableA(i)
                End If
            Next

            tsql = "select " & FiledArray & ResourceStrings.GetString(15030) & Format(DirectCast(startPicker, DateTimePicker).Value, ResourceStrings.GetString(4084)) & ResourceStrings.GetString(14302) & Format(DirectCast(endPicker, DateTimePicker).Value, ResourceStrings.GetString(4084)) & "'"
            tableName = ResourceStrings.GetString(14320)
            Dim dt As DataTable = FillDataTable(tsql, tableName, myconn)
            Return dt
        End Function

        ''' <summary>
        ''' Returns true when the resource-built query finds at least one row. The key is converted
        ''' to a string and escaped by MySqlHelper.EscapeString before the closing quote is
        ''' appended, so its quotes and backslashes are sent as literal characters.
        ''' </summary>
        Public Shared Function ExistsInDatabase(ByVal key As Object, ByVal myconn As Object) As Boolean
            Dim sql As String = ResourceStrings.GetString(15094) & MySqlHelper.EscapeString(Convert.ToString(key)) & "'"
            Dim cmd As MySqlCommand = New MySqlCommand(sql, myconn)
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            Dim ishaveData As Boolean = dr.Read
            If ishaveData Then
                dr.Close()
                Return True
            Else
                dr.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' This loop starts at 0, unlike the insert and update builders, so reader ordinal i lines
        ''' up with KeyTableA(i) and with property KeyTableB(i). When no row matches, a default
        ''' LicenseInfo is returned.
        ''' </summary>
        Public Shared Function MapReaderToRecord(ByVal key As Object, ByVal myconn As Object) As LicenseInfo
            Dim info As New LicenseInfo()
            Dim tp As Type = GetType(LicenseInfo)
            Dim FiledArray As String = ""
            Dim colums As Integer = LicenseInfo.KeyTableA.Length - 1
            For i As Integer = 0 To colums
                If Not (i = colums) Then
                    FiledArray = FiledArray & LicenseInfo.KeyTableA(i) & ","
                Else
                    FiledArray = FiledArray & LicenseInfo.KeyTableA(i)
                End If
            Next

            Dim sql As String = "select " & FiledArray & ResourceStrings.GetString(15158) & MySqlHelper.EscapeString(Convert.ToString(key)) & "'"
            Dim cmd As MySqlCommand = New MySqlCommand(sql, myconn)
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            Dim hasdata As Boolean = dr.Read
            If hasdata Then
                For i As Integer = 0 To colums
                    ' Each KeyTableB name must be a public property of LicenseInfo whose type
                    ' accepts the column's value. Otherwise GetProperty yields Nothing, or
                    ' SetValue throws.
                    tp.GetProperty(LicenseInfo.KeyTableB(i)).SetValue(info, dr.GetValue(i), Nothing)
                Next
                dr.Close()
                Return info
            Else
                dr.Close()
                Return info
            End If
        End Function

        ''' <summary>
        ''' Builds an INSERT whose placeholders are the prefix from resource 15206 plus each column
        ''' name, the same names given to the parameters below, so the two match by construction.
        ''' With {a,b,c,d}, fieldList is "b,c,d", and valueList has that prefix before each of b, c
        ''' and d. Column 0 is not written.
        ''' </summary>
        Public Shared Function AddParametersFromObject(ByVal record As Object, ByVal myconn As Object) As Boolean
            Dim fieldList As String = ""
            Dim valueList As String = ""
            Dim colums As Integer = LicenseInfo.KeyTableA.Length - 1
            For i As Integer = 1 To colums
                If Not (i = colums) Then
                    fieldList = fieldList & LicenseInfo.KeyTableA(i) & ","
                    valueList = valueList & ResourceStrings.GetString(15206) & LicenseInfo.KeyTableA(i) & ","
                Else
                    fieldList = fieldList & LicenseInfo.KeyTableA(i)
                    valueList = valueList & ResourceStrings.GetString(15206) & LicenseInfo.KeyTableA(i)
                End If
            Next

            Dim sql As String = ResourceStrings.GetString(15212) & fieldList & ResourceStrings.GetString(15250) & valueList & ResourceStrings.GetString(15272)
            ' An upper bound of colums - 1 gives colums elements, one for each column 1..colums,
            ' stored at index i - 1. With colums = 3, the indices are 0..2.
            Dim parameters As MySqlParameter() = New MySqlParameter(colums - 1) {}
            For i As Integer = 1 To colums
                ' The KeyTableC tag for each column is compared against five resource strings to
                ' choose DateTime, VarChar, Int32, Decimal or MediumBlob as the parameter type.
                If LicenseInfo.KeyTableC(i) = ResourceStrings.GetString(15278) Then
                    parameters(i - 1) = New MySqlParameter(ResourceStrings.GetString(15206) & CStr(LicenseInfo.KeyTableA(i)), MySqlDbType.DateTime)
                ElseIf LicenseInfo.KeyTableC(i) = ResourceStrings.GetString(14048) Then
                    parameters(i - 1) = New MySqlParameter(ResourceStrings.GetString(15206) & CStr(LicenseInfo.KeyTableA(i)), MySqlDbType.VarChar)
                ElseIf LicenseInfo.KeyTableC(i) = ResourceStrings.GetString(15286) Then
                    parameters(i - 1) = New MySqlParameter(ResourceStrings.GetString(15206) & CStr(LicenseInfo.KeyTableA(i)), MySqlDbType.Int32)
                ElseIf LicenseInfo.KeyTableC(i) = ResourceStrings.GetString(15296) Then
                    parameters(i - 1) = New MySqlParameter(ResourceStrings.GetString(15206) & CStr(LicenseInfo.KeyTableA(i)), MySqlDbType.Decimal)
                ElseIf LicenseInfo.KeyTableC(i) = ResourceStrings.GetString(15306) Then
                    parameters(i - 1) = New MySqlParameter(ResourceStrings.GetString(15206) & CStr(LicenseInfo.KeyTableA(i)), MySqlDbType.MediumBlob)
                End If
            Next

            Dim cmd As MySqlCommand = New MySqlCommand(sql, myconn)
            If parameters IsNot Nothing Then
                cmd.Parameters.AddRange(parameters)
            End If
            Dim tp As Type = GetType(LicenseInfo)
            For i As Integer = 1 To colums
                ' Values are read by reflection from property KeyTableB(i). PropertyInfo.GetValue
                ' needs record to be a LicenseInfo instance.
                parameters(i - 1).Value = tp.GetProperty(LicenseInfo.KeyTableB(i)).GetValue(record, Nothing)
            Next

            AddParametersFromObject = cmd.ExecuteNonQuery > 0
        End Function

        ''' <summary>
        ''' Builds a SET list of column, resource 15314 separator, then the column name, for columns
        ''' 1..colums. The target row is chosen by the escaped key in the WHERE literal. The
        ''' parameter typing below repeats AddParametersFromObject, so the two blocks must change
        ''' together.
        ''' </summary>
        Public Shared Function UpdateWithParameters(ByVal record As Object, ByVal key As Object, ByVal myconn As Object) As Boolean
            Dim setList As String = ""
            Dim colums As Integer = LicenseInfo.KeyTableA.Length - 1
            For i As Integer = 1 To colums
                If Not (i = colums) Then
                    setList = setList & LicenseInfo.KeyTableA(i) & ResourceStrings.GetString(15314) & LicenseInfo.KeyTableA(i) & ","
                Else
                    setList = setList & LicenseInfo.KeyTableA(i) & ResourceStrings.GetString(15314) & LicenseInfo.KeyTableA(i)
                End If
            Next

            Dim sql As String = ResourceStrings.GetString(15322) & setList & ResourceStrings.GetString(15364) & MySqlHelper.EscapeString(Convert.ToString(key)) & "'"
            Dim parameters As MySqlParameter() = New MySqlParameter(colums - 1) {}
            For i As Integer = 1 To colums
                If LicenseInfo.KeyTableC(i) = ResourceStrings.GetString(15278) Then
                    parameters(i - 1) = New MySqlParameter(ResourceStrings.GetString(15206) & CStr(LicenseInfo.KeyTableA(i)), MySqlDbType.DateTime)
                ElseIf LicenseInfo.KeyTableC(i) = ResourceStrings.GetString(14048) Then
                    parameters(i - 1) = New MySqlParameter(ResourceStrings.GetString(15206) & CStr(LicenseInfo.KeyTableA(i)), MySqlDbType.VarChar)
                ElseIf LicenseInfo.KeyTableC(i) = ResourceStrings.GetString(15286) Then
                    parameters(i - 1) = New MySqlParameter(ResourceStrings.GetString(15206) & CStr(LicenseInfo.KeyTableA(i)), MySqlDbType.Int32)
                ElseIf LicenseInfo.KeyTableC(i) = ResourceStrings.GetString(15296) Then
                    parameters(i - 1) = New MySqlParameter(ResourceStrings.GetString(15206) & CStr(LicenseInfo.KeyTableA(i)), MySqlDbType.Decimal)
                ElseIf LicenseInfo.KeyTableC(i) = ResourceStrings.GetString(15306) Then
                    parameters(i - 1) = New MySqlParameter(ResourceStrings.GetString(15206) & CStr(LicenseInfo.KeyTableA(i)), MySqlDbType.MediumBlob)
                End If
            Next

            Dim cmd As MySqlCommand = New MySqlCommand(sql, myconn)
            If parameters IsNot Nothing Then
                cmd.Parameters.AddRange(parameters)
            End If
            Dim tp As Type = GetType(LicenseInfo)
            For i As Integer = 1 To colums
                parameters(i - 1).Value = tp.GetProperty(LicenseInfo.KeyTableB(i)).GetValue(record, Nothing)
            Next

            ' Returns true when at least one row matched the key and was updated.
            UpdateWithParameters = cmd.ExecuteNonQuery > 0
        End Function

        Public Shared Function SaveDateRecord(ByVal key As Object, ByVal dateValue As DateTime, ByVal myconn As Object) As Boolean
            Dim sql As String = ResourceStrings.GetString(15390) & MySqlHelper.EscapeString(Convert.ToString(key)) & "'"
            Dim parameters As MySqlParameter() = New MySqlParameter() _
                  {
                      New MySqlParameter("?@BuMenH", MySqlDbType.DateTime)
                  }
            Dim cmd As MySqlCommand = New MySqlCommand(sql, myconn)
            If parameters IsNot Nothing Then
                cmd.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = Format(dateValue, ResourceStrings.GetString(4084))

            ' Returns true when at least one row for the key was affected.
            SaveDateRecord = cmd.ExecuteNonQuery > 0
        End Function

        Public Shared Function SaveRecordWithDate(ByVal key As Object, ByVal value As Object, ByVal dateValue As DateTime, ByVal myconn As Object) As Boolean
            Dim sql As String = ResourceStrings.GetString(15474) & MySqlHelper.EscapeString(Convert.ToString(key)) & "'"
            Dim parameters As MySqlParameter() = New MySqlParameter() _
                  {
                      New MySqlParameter("?@BuMenH", MySqlDbType.DateTime),
                      New MySqlParameter("?@CaoZuoYuanH", MySqlDbType.VarChar)
                  }
            Dim cmd As MySqlCommand = New MySqlCommand(sql, myconn)
            If parameters IsNot Nothing Then
                cmd.Parameters.AddRange(parameters)
            End If
            ' The same format string as the other date methods, so stored dates share one text
            ' layout.
            parameters(0).Value = Format(dateValue, ResourceStrings.GetString(4084))
            parameters(1).Value = value

            SaveRecordWithDate = cmd.ExecuteNonQuery > 0
        End Function

        ''' <summary>
        ''' Deletes every VA_SaleK row whose ID equals id converted to a string, on the caller's
        ''' connection. Returns true when any row was removed.
        ''' </summary>
        Public Shared Function CommandAffectsRows(ByVal id As Object, ByVal myconn As Object) As Boolean
            Dim sql As String = "delete from VA_SaleK where ID=?ID"
            Dim cmd As MySqlCommand = New MySqlCommand(sql, myconn)
            cmd.Parameters.AddWithValue("?ID", Convert.ToString(id))
            CommandAffectsRows = cmd.ExecuteNonQuery > 0
        End Function

    End Class
End Namespace
