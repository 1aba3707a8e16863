' Reads and writes rows of the cw_dahuan table through MySQL Connector/NET and returns DataTable
' objects, Boolean success flags or Orders.OrderRecord instances. Some methods fetch their
' connection from AppCore.Settings2.Slot11.GetMySqlConnection and map properties to columns by
' hand. Others take a connection argument and build column lists at run time from the parallel
' arrays PrimaryKeys, SecondaryKeys and TertiaryKeys, moving values by reflection. Much SQL text
' comes from Localization.ResourceStrings by number, so each finished statement depends on those
' entries too. No method opens a connection, so any connection used for ExecuteReader or
' ExecuteNonQuery must already be open.
Namespace OrderStore
''' <summary>
''' Only Shared functions and no fields, so calls share nothing except the connection they are given
''' or fetch.
''' </summary>
Friend Class OrderDataAccess

    ''' <summary>
    ''' Selects all columns of rows whose DaHuanShiJian lies between the two pickers' dates,
    ''' inclusive at both ends because of BETWEEN. Only the yyyy-MM-dd part of each Value reaches
    ''' the SQL, so any picked time of day is dropped. A start date later than the end date matches
    ''' nothing and yields an empty table.
    ''' </summary>
    Public Shared Function GetOrdersTable(kaishi As DateTimePicker, jieshu As DateTimePicker) As DataTable

        Dim sql As String
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim tableName As String
        Dim mydatatable As DataTable


        sql = "SELECT * FROM cw_dahuan WHERE DaHuanShiJian BETWEEN '" & Format(kaishi.Value, "yyyy-MM-dd") & "' and '" & Format(jieshu.Value, "yyyy-MM-dd") & "'"
        mycon = AppCore.Settings2.Slot11.GetMySqlConnection()
        tableName = "ds"

        mydatatable = FillTable(sql, tableName, mycon)

        Return mydatatable
    End Function

    ''' <summary>
    ''' Fills a new DataSet under tableName and returns that table, looked up by the same name, so
    ''' the name is only a label. The adapter opens a closed connection for the fill and closes it
    ''' again. Any exception is discarded and the blank DataTable made beforehand comes back, with
    ''' no columns or rows, so to callers a failure looks like an empty result.
    ''' </summary>
    Public Shared Function FillTable(sql As String, tableName As String, mycon As MySql.Data.MySqlClient.MySqlConnection) As DataTable
        Dim mydatadapter As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim myds As DataSet
        Dim mydatacommand As MySql.Data.MySqlClient.MySqlCommand
        Dim mydatatable As DataTable

        mydatadapter = New MySql.Data.MySqlClient.MySqlDataAdapter

        mydatacommand = New MySql.Data.MySqlClient.MySqlCommand(sql, mycon)

        mydatatable = New DataTable
        myds = New DataSet

        Try
            mydatadapter.SelectCommand = mydatacommand
            mydatadapter.Fill(myds, tableName)
            mydatatable = myds.Tables(tableName)
        Catch ex As Exception

        End Try

        Return mydatatable
    End Function

    ''' <summary>
    ''' True when at least one row has DaHuanDanHao equal to dahid, passed as the ?dahid parameter.
    ''' Only the first Read matters, so duplicate keys still give True, while no row leaves yicun at
    ''' its default False.
    ''' </summary>
    Public Shared Function RecordExists(dahid As String) As Boolean
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim sql As String
        Dim mydatacommand As MySql.Data.MySqlClient.MySqlCommand
        Dim mydatareader As MySql.Data.MySqlClient.MySqlDataReader
        Dim yicun As Boolean

        sql = "SELECT * FROM CW_dahuan WHERE DaHuanDanHao = ?dahid"
        mycon = AppCore.Settings2.Slot11.GetMySqlConnection()

        mydatacommand = New MySql.Data.MySqlClient.MySqlCommand(sql, mycon)
        mydatacommand.Parameters.AddWithValue("?dahid", dahid)
        mydatareader = mydatacommand.ExecuteReader
        If mydatareader.Read Then
            yicun = True
        End If
        ' Connector/NET allows one open reader per connection, so it must be closed before that
        ' connection runs another command.
        mydatareader.Close()

        Return yicun

    End Function

    ''' <summary>
    ''' Copies the first matching row into a new OrderRecord by column position, so columns 0 to 5
    ''' must stay in the order SerialNumber, TianJiaRiQi, DingDanHao, BiaoMing, ZhangHao,
    ''' DingDanZhuangTai. With no match the record keeps a new OrderRecord's defaults.
    ''' </summary>
    Public Shared Function ReadOrderRecord(dahuanid As String) As Orders.OrderRecord
        Dim cangdiinfo As New Orders.OrderRecord
        Dim sql As String
        Dim mydatacommand As MySql.Data.MySqlClient.MySqlCommand
        Dim mydatareader As MySql.Data.MySqlClient.MySqlDataReader
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection

        sql = "SELECT * FROM cw_dahuan WHERE DahuanDanHao = ?dahuanid"
        mycon = AppCore.Settings2.Slot11.GetMySqlConnection()

        mydatacommand = New MySql.Data.MySqlClient.MySqlCommand(sql, mycon)
        mydatacommand.Parameters.AddWithValue("?dahuanid", dahuanid)
        mydatareader = mydatacommand.ExecuteReader
        ' Finally closes the reader even when an assignment throws, keeping the connection usable.
        Try
        If mydatareader.Read Then
            cangdiinfo.SerialNumber = mydatareader.GetValue(0)
            cangdiinfo.TianJiaRiQi = mydatareader.GetValue(1)
            cangdiinfo.DingDanHao = mydatareader.GetValue(2)
            cangdiinfo.BiaoMing = mydatareader.GetValue(3)
            cangdiinfo.ZhangHao = mydatareader.GetValue(4)
            cangdiinfo.DingDanZhuangTai = mydatareader.GetValue(5)

        End If
        Finally
        mydatareader.Close()
        End Try

        Return cangdiinfo
    End Function

    ''' <summary>
    ''' Runs resource 38258 with parameters ?a to ?e, filled from TianJiaRiQi as DateTime and
    ''' DingDanHao, BiaoMing, ZhangHao, DingDanZhuangTai as strings; the resource text must use
    ''' exactly those names. SerialNumber is not bound.
    ''' </summary>
    Public Shared Function SaveOrderRecord(dahuaninfo As Orders.OrderRecord) As Boolean
        Dim sql As String
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim pra() As MySql.Data.MySqlClient.MySqlParameter
        Dim mydatacommand As MySql.Data.MySqlClient.MySqlCommand

        sql = Localization.ResourceStrings.GetString(38258)
        pra = New MySql.Data.MySqlClient.MySqlParameter() {New MySql.Data.MySqlClient.MySqlParameter("?a", MySql.Data.MySqlClient.MySqlDbType.DateTime), New MySql.Data.MySqlClient.MySqlParameter("?b", MySql.Data.MySqlClient.MySqlDbType.VarString), New MySql.Data.MySqlClient.MySqlParameter("?c", MySql.Data.MySqlClient.MySqlDbType.VarString), New MySql.Data.MySqlClient.MySqlParameter("?d", MySql.Data.MySqlClient.MySqlDbType.VarString), New MySql.Data.MySqlClient.MySqlParameter("?e", MySql.Data.MySqlClient.MySqlDbType.VarString)}
        mycon = AppCore.Settings2.Slot11.GetMySqlConnection()

        mydatacommand = New MySql.Data.MySqlClient.MySqlCommand(sql, mycon)
        If pra IsNot Nothing Then
            mydatacommand.Parameters.AddRange(pra)
        End If

        pra(0).Value = dahuaninfo.TianJiaRiQi
        pra(1).Value = dahuaninfo.DingDanHao
        pra(2).Value = dahuaninfo.BiaoMing
        pra(3).Value = dahuaninfo.ZhangHao
        pra(4).Value = dahuaninfo.DingDanZhuangTai

        Dim jieguo As Boolean

        ' Zero affected rows gives False; a failing statement throws instead of returning False.
        If mydatacommand.ExecuteNonQuery <= 0 Then
            jieguo = False
        Else
            jieguo = True
        End If
        Return jieguo
    End Function

    ''' <summary>
    ''' Same binding and result rule as SaveOrderRecord; only the statement text differs, taken from
    ''' resource 38438.
    ''' </summary>
    Public Shared Function AddOrderRecord(dahuaninfo As Orders.OrderRecord) As Boolean

        Dim sql As String
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim pra() As MySql.Data.MySqlClient.MySqlParameter
        Dim mydatacommand As MySql.Data.MySqlClient.MySqlCommand

        sql = Localization.ResourceStrings.GetString(38438)
        pra = New MySql.Data.MySqlClient.MySqlParameter() {New MySql.Data.MySqlClient.MySqlParameter("?a", MySql.Data.MySqlClient.MySqlDbType.DateTime), New MySql.Data.MySqlClient.MySqlParameter("?b", MySql.Data.MySqlClient.MySqlDbType.VarString), New MySql.Data.MySqlClient.MySqlParameter("?c", MySql.Data.MySqlClient.MySqlDbType.VarString), New MySql.Data.MySqlClient.MySqlParameter("?d", MySql.Data.MySqlClient.MySqlDbType.VarString), New MySql.Data.MySqlClient.MySqlParameter("?e", MySql.Data.MySqlClient.MySqlDbType.VarString)}
        mycon = AppCore.Settings2.Slot11.GetMySqlConnection()

        mydatacommand = New MySql.Data.MySqlClient.MySqlCommand(sql, mycon)
        If pra IsNot Nothing Then
            mydatacommand.Parameters.AddRange(pra)
        End If

        pra(0).Value = dahuaninfo.TianJiaRiQi
        pra(1).Value = dahuaninfo.DingDanHao
        pra(2).Value = dahuaninfo.BiaoMing
        pra(3).Value = dahuaninfo.ZhangHao
        pra(4).Value = dahuaninfo.DingDanZhuangTai

        Dim jieguo As Boolean

        If mydatacommand.ExecuteNonQuery <= 0 Then
            jieguo = False
        Else
            jieguo = True
        End If
        Return jieguo
    End Function

    ''' <summary>
    ''' True when one or more rows were removed, so a key shared by several rows deletes them all
    ''' and still returns True; an unknown key returns False.
    ''' </summary>
    Public Shared Function DeleteOrderRecord(dahuanid As String) As Boolean

        Dim sql As String
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim mydatacommand As MySql.Data.MySqlClient.MySqlCommand

        sql = "DELETE FROM cw_dahuan WHERE DahuanDanHao = ?dahuanid"
        mycon = AppCore.Settings2.Slot11.GetMySqlConnection()
        mydatacommand = New MySql.Data.MySqlClient.MySqlCommand(sql, mycon)
        mydatacommand.Parameters.AddWithValue("?dahuanid", dahuanid)

        Dim jieguo As Boolean

        If mydatacommand.ExecuteNonQuery <= 0 Then
            jieguo = False
        Else
            jieguo = True
        End If
        Return jieguo
    End Function

    ''' <summary>
    ''' Date-range query on the caller's connection with an explicit column list from PrimaryKeys
    ''' entries 1 to lastIndex, so entry 0 is left out. With six names lastIndex is 5 and names 1 to
    ''' 5 are joined by resource 15006. The list sits between resources 15012 and 38648, followed by
    ''' the two formatted dates.
    ''' </summary>
    Public Shared Function QueryOrdersByFields(kaishi As DateTimePicker, jieshu As DateTimePicker, mycon As MySql.Data.MySqlClient.MySqlConnection) As DataTable
        Dim tableName As String
        Dim sql As String
        Dim fields As String
        Dim lastIndex As Integer

        tableName = ""
        sql = ""
        fields = ""
        lastIndex = Orders.OrderRecord.PrimaryKeys.Length - 1
        For count As Integer = 1 To lastIndex
            ' Keeps the separator off the final name; with a single PrimaryKeys entry the loop
            ' never runs and fields stays empty.
            If count <> lastIndex Then
                fields = fields & Orders.OrderRecord.PrimaryKeys(count) & Localization.ResourceStrings.GetString(15006)
            Else
                fields = fields & Orders.OrderRecord.PrimaryKeys(count)
            End If
        Next

        sql = Localization.ResourceStrings.GetString(15012) & fields & Localization.ResourceStrings.GetString(38648) & Format(kaishi.Value, "yyyy-MM-dd") & "' and '" & Format(jieshu.Value, "yyyy-MM-dd") & "'"
        tableName = "ds"

        Return FillTable(sql, tableName, mycon)
    End Function

    Public Shared Function HasRecordFor(keyValue As String, mycon As MySql.Data.MySqlClient.MySqlConnection) As Boolean
        Dim sql As String
        Dim mydatacommand As MySql.Data.MySqlClient.MySqlCommand
        Dim mydatareader As MySql.Data.MySqlClient.MySqlDataReader
        Dim yicun As Boolean

        ' keyValue passes through MySqlHelper.EscapeString, is appended to resource 38712 and
        ' followed by a single quote.
        sql = Localization.ResourceStrings.GetString(38712) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(keyValue) & "'"

        mydatacommand = New MySql.Data.MySqlClient.MySqlCommand(sql, mycon)
        mydatareader = mydatacommand.ExecuteReader
        If mydatareader.Read Then
            yicun = True
        End If
        mydatareader.Close()

        Return yicun
    End Function

    ''' <summary>
    ''' This loop starts at 0, so every PrimaryKeys name is selected. Column i is then stored by
    ''' reflection in the property named SecondaryKeys(i), so the arrays must align index by index;
    ''' a name with no matching property makes GetProperty return Nothing and SetValue throw. Each
    ''' reader value is passed as an Object, so its runtime type must suit the property.
    ''' </summary>
    Public Shared Function FetchOrderRecord(keyValue As String, mycon As MySql.Data.MySqlClient.MySqlConnection) As Orders.OrderRecord
        Dim recordinfo As New Orders.OrderRecord
        Dim recordType As Type
        Dim fields As String
        Dim lastIndex As Integer
        Dim sql As String
        Dim mydatacommand As MySql.Data.MySqlClient.MySqlCommand
        Dim mydatareader As MySql.Data.MySqlClient.MySqlDataReader

        recordType = GetType(Orders.OrderRecord)
        fields = ""
        lastIndex = Orders.OrderRecord.PrimaryKeys.Length - 1
        For count As Integer = 0 To lastIndex
            If count <> lastIndex Then
                fields = fields & Orders.OrderRecord.PrimaryKeys(count) & Localization.ResourceStrings.GetString(15006)
            Else
                fields = fields & Orders.OrderRecord.PrimaryKeys(count)
            End If
        Next

        sql = Localization.ResourceStrings.GetString(15012) & fields & Localization.ResourceStrings.GetString(38780) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(keyValue) & "'"

        mydatacommand = New MySql.Data.MySqlClient.MySqlCommand(sql, mycon)
        mydatareader = mydatacommand.ExecuteReader
        Try
        If mydatareader.Read Then
            For count As Integer = 0 To lastIndex
                recordType.GetProperty(Orders.OrderRecord.SecondaryKeys(count)).SetValue(recordinfo, mydatareader.GetValue(count), Nothing)
            Next
        End If
        Finally
        mydatareader.Close()
        End Try

        Return recordinfo
    End Function

    ''' <summary>
    ''' Wraps two lists for PrimaryKeys 1 to lastIndex in resources 38832, 15250 and 15272: bare
    ''' column names, and the same names prefixed with resource 15206. Parameter names carry that
    ''' same prefix, so each placeholder matches its parameter. True means at least one affected
    ''' row.
    ''' </summary>
    Public Shared Function UpdateOrderFields(recordinfo As Orders.OrderRecord, mycon As MySql.Data.MySqlClient.MySqlConnection) As Boolean
        Dim fields As String
        Dim values As String
        Dim lastIndex As Integer
        Dim sql As String
        Dim pra() As MySql.Data.MySqlClient.MySqlParameter
        Dim mydatacommand As MySql.Data.MySqlClient.MySqlCommand
        Dim recordType As Type

        fields = ""
        values = ""
        lastIndex = Orders.OrderRecord.PrimaryKeys.Length - 1
        For count As Integer = 1 To lastIndex
            If count <> lastIndex Then
                fields = fields & Orders.OrderRecord.PrimaryKeys(count) & Localization.ResourceStrings.GetString(15006)
                values = values & Localization.ResourceStrings.GetString(15206) & Orders.OrderRecord.PrimaryKeys(count) & Localization.ResourceStrings.GetString(15006)
            Else
                fields = fields & Orders.OrderRecord.PrimaryKeys(count)
                values = values & Localization.ResourceStrings.GetString(15206) & Orders.OrderRecord.PrimaryKeys(count)
            End If
        Next

        sql = Localization.ResourceStrings.GetString(38832) & fields & Localization.ResourceStrings.GetString(15250) & values & Localization.ResourceStrings.GetString(15272)

        ' Upper bound lastIndex - 1 gives lastIndex slots; with six names that is pra(0) to
        ' pra(4), and count maps to slot count - 1. One name gives an empty array.
        pra = New MySql.Data.MySqlClient.MySqlParameter(lastIndex - 1) {}
        For count As Integer = 1 To lastIndex
            ' TertiaryKeys(count) is compared with five resource tags to choose DateTime,
            ' VarString, Int32, Decimal or MediumBlob. Each tag from index 1 on must match one, or
            ' the slot stays Nothing and later steps using it throw.
            If Orders.OrderRecord.TertiaryKeys(count) = Localization.ResourceStrings.GetString(15278) Then
                pra(count - 1) = New MySql.Data.MySqlClient.MySqlParameter(Localization.ResourceStrings.GetString(15206) & CStr(Orders.OrderRecord.PrimaryKeys(count)), MySql.Data.MySqlClient.MySqlDbType.DateTime)
            ElseIf Orders.OrderRecord.TertiaryKeys(count) = Localization.ResourceStrings.GetString(14048) Then
                pra(count - 1) = New MySql.Data.MySqlClient.MySqlParameter(Localization.ResourceStrings.GetString(15206) & CStr(Orders.OrderRecord.PrimaryKeys(count)), MySql.Data.MySqlClient.MySqlDbType.VarString)
            ElseIf Orders.OrderRecord.TertiaryKeys(count) = Localization.ResourceStrings.GetString(15286) Then
                pra(count - 1) = New MySql.Data.MySqlClient.MySqlParameter(Localization.ResourceStrings.GetString(15206) & CStr(Orders.OrderRecord.PrimaryKeys(count)), MySql.Data.MySqlClient.MySqlDbType.Int32)
            ElseIf Orders.OrderRecord.TertiaryKeys(count) = Localization.ResourceStrings.GetString(15296) Then
                pra(count - 1) = New MySql.Data.MySqlClient.MySqlParameter(Localization.ResourceStrings.GetString(15206) & CStr(Orders.OrderRecord.PrimaryKeys(count)), MySql.Data.MySqlClient.MySqlDbType.Decimal)
            ElseIf Orders.OrderRecord.TertiaryKeys(count) = Localization.ResourceStrings.GetString(15306) Then
                pra(count - 1) = New MySql.Data.MySqlClient.MySqlParameter(Localization.ResourceStrings.GetString(15206) & CStr(Orders.OrderRecord.PrimaryKeys(count)), MySql.Data.MySqlClient.MySqlDbType.MediumBlob)
            End If
        Next

        mydatacommand = New MySql.Data.MySqlClient.MySqlCommand(sql, mycon)
        If pra IsNot Nothing Then
            mydatacommand.Parameters.AddRange(pra)
        End If

        recordType = GetType(Orders.OrderRecord)
        For count As Integer = 1 To lastIndex
            ' Reads the property named SecondaryKeys(count), so index k of all three arrays must
            ' describe the same field.
            pra(count - 1).Value = recordType.GetProperty(Orders.OrderRecord.SecondaryKeys(count)).GetValue(recordinfo, Nothing)
        Next

        Dim jieguo As Boolean

        If mydatacommand.ExecuteNonQuery <= 0 Then
            jieguo = False
        Else
            jieguo = True
        End If
        Return jieguo
    End Function

    ''' <summary>
    ''' Each PrimaryKeys entry 1 to lastIndex adds the name, resource 15314 and the name again;
    ''' resource 38870 leads, and the escaped keyValue follows resource 17312, closed by a quote.
    ''' Entry 0 gets no assignment. Parameters follow UpdateOrderFields, with the same alignment and
    ''' tag rules.
    ''' </summary>
    Public Shared Function ModifyOrderRecord(recordinfo As Orders.OrderRecord, keyValue As String, mycon As MySql.Data.MySqlClient.MySqlConnection) As Boolean
        Dim assignments As String
        Dim lastIndex As Integer
        Dim sql As String
        Dim pra() As MySql.Data.MySqlClient.MySqlParameter
        Dim mydatacommand As MySql.Data.MySqlClient.MySqlCommand
        Dim recordType As Type

        assignments = ""
        lastIndex = Orders.OrderRecord.PrimaryKeys.Length - 1
        For count As Integer = 1 To lastIndex
            If count <> lastIndex Then
                assignments = assignments & Orders.OrderRecord.PrimaryKeys(count) & Localization.ResourceStrings.GetString(15314) & Orders.OrderRecord.PrimaryKeys(count) & Localization.ResourceStrings.GetString(15006)
            Else
                assignments = assignments & Orders.OrderRecord.PrimaryKeys(count) & Localization.ResourceStrings.GetString(15314) & Orders.OrderRecord.PrimaryKeys(count)
            End If
        Next

        sql = Localization.ResourceStrings.GetString(38870) & assignments & Localization.ResourceStrings.GetString(17312) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(keyValue) & "'"

        pra = New MySql.Data.MySqlClient.MySqlParameter(lastIndex - 1) {}
        For count As Integer = 1 To lastIndex
            If Orders.OrderRecord.TertiaryKeys(count) = Localization.ResourceStrings.GetString(15278) Then
                pra(count - 1) = New MySql.Data.MySqlClient.MySqlParameter(Localization.ResourceStrings.GetString(15206) & CStr(Orders.OrderRecord.PrimaryKeys(count)), MySql.Data.MySqlClient.MySqlDbType.DateTime)
            ElseIf Orders.OrderRecord.TertiaryKeys(count) = Localization.ResourceStrings.GetString(14048) Then
                pra(count - 1) = New MySql.Data.MySqlClient.MySqlParameter(Localization.ResourceStrings.GetString(15206) & CStr(Orders.OrderRecord.PrimaryKeys(count)), MySql.Data.MySqlClient.MySqlDbType.VarString)
            ElseIf Orders.OrderRecord.TertiaryKeys(count) = Localization.ResourceStrings.GetString(15286) Then
                pra(count - 1) = New MySql.Data.MySqlClient.MySqlParameter(Localization.ResourceStrings.GetString(15206) & CStr(Orders.OrderRecord.PrimaryKeys(count)), MySql.Data.MySqlClient.MySqlDbType.Int32)
            ElseIf Orders.OrderRecord.TertiaryKeys(count) = Localization.ResourceStrings.GetString(15296) Then
                pra(count - 1) = New MySql.Data.MySqlClient.MySqlParameter(Localization.ResourceStrings.GetString(15206) & CStr(Orders.OrderRecord.PrimaryKeys(count)), MySql.Data.MySqlClient.MySqlDbType.Decimal)
            ElseIf Orders.OrderRecord.TertiaryKeys(count) = Localization.ResourceStrings.GetString(15306) Then
                pra(count - 1) = New MySql.Data.MySqlClient.MySqlParameter(Localization.ResourceStrings.GetString(15206) & CStr(Orders.OrderRecord.PrimaryKeys(count)), MySql.Data.MySqlClient.MySqlDbType.MediumBlob)
            End If
        Next

        mydatacommand = New MySql.Data.MySqlClient.MySqlCommand(sql, mycon)
        If pra IsNot Nothing Then
            mydatacommand.Parameters.AddRange(pra)
        End If

        recordType = GetType(Orders.OrderRecord)
        For count As Integer = 1 To lastIndex
            pra(count - 1).Value = recordType.GetProperty(Orders.OrderRecord.SecondaryKeys(count)).GetValue(recordinfo, Nothing)
        Next

        Dim jieguo As Boolean

        If mydatacommand.ExecuteNonQuery <= 0 Then
            jieguo = False
        Else
            jieguo = True
        End If
        Return jieguo
    End Function

    ''' <summary>
    ''' Appends the escaped keyValue and a closing quote to resource 38912 and runs it as a
    ''' non-query; True when one or more rows are affected.
    ''' </summary>
    Public Shared Function ExecuteSqlCommand(keyValue As String, mycon As MySql.Data.MySqlClient.MySqlConnection) As Boolean
        Dim sql As String
        Dim mydatacommand As MySql.Data.MySqlClient.MySqlCommand

        sql = Localization.ResourceStrings.GetString(38912) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(keyValue) & "'"
        mydatacommand = New MySql.Data.MySqlClient.MySqlCommand(sql, mycon)

        Dim jieguo As Boolean

        If mydatacommand.ExecuteNonQuery <= 0 Then
            jieguo = False
        Else
            jieguo = True
        End If
        Return jieguo
    End Function

End Class
End Namespace
