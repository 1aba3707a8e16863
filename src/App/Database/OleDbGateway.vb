Imports System.Data.OleDb
Imports AppCore
Imports App.Models
Imports Localization
Namespace App.Database
Partial Friend Class OleDbGateway


    Public Sub New()
        MyBase.New()
        InitializeGateway(Me)

    End Sub


    ''' <summary>
    ''' Gets the connection from Settings2.Slot12 and both the SQL text and the table name from
    ''' ResourceStrings, then hands them to FillTable, so it returns FillTable's empty table when
    ''' the fill fails.
    ''' </summary>
    Public Shared Function GetTable() As DataTable

        Dim dataTable As DataTable
        Dim connoption As OleDbConnection
        Dim sqlstring As String
        Dim tablename As String

        connoption = Settings2.Slot12.GetOleDbConnection()
        sqlstring = ResourceStrings.GetString(28954)
        tablename = ResourceStrings.GetString(14320)

        dataTable = FillTable(sqlstring, tablename, connoption)

        Return dataTable
    End Function


    ''' <summary>
    ''' 根据SQL语句在数据库中查询指定的表
    ''' </summary>
    ''' <param name="sqlstring">sql语句</param>
    ''' <param name="tablename">表名字</param>
    ''' <param name="connoption">连接DBOption</param>
    Public Shared Function FillTable(ByVal sqlstring As Object, ByVal tablename As Object, _
                               ByVal connoption As Object) As DataTable

        Dim dataadapter As New OleDbDataAdapter
        Dim commond As OleDbCommand
        '起始化dataSet
        Dim dataset As DataSet
        Dim datatable As DataTable
        Dim sqltext As String

        ' The table created here is what the Catch returns, so any failure inside Fill yields an
        ' empty DataTable with no columns rather than an exception.
        dataset = New DataSet
        datatable = New DataTable
        sqltext = CStr(sqlstring)
        ' connoption must be an OleDbConnection, or DirectCast throws; this runs before the Try,
        ' so that error reaches the caller instead of becoming an empty table.
        commond = New OleDbCommand(sqltext, DirectCast(connoption, OleDbConnection))
        Try
            dataadapter.SelectCommand = commond
            '将表放入某个表中，
            dataadapter.Fill(dataset, CStr(tablename))
            ' Fill names the table it creates after tablename, so looking it up by the same name
            ' returns the filled table.
            datatable = dataset.Tables(CStr(tablename))
            Return datatable
        Catch ex As Exception
            Return datatable
        End Try
    End Function


    ''' <summary>
    ''' 是否有指定的Option键
    ''' </summary>
    ''' <param name="dboOptionName"></param>
    Public Shared Function CheckExists(ByVal dboOptionName As Object) As Boolean


        Dim conoptions As OleDbConnection
        Dim sqlstring As String
        Dim reader As OleDbDataReader
        Dim dboOf As Boolean


        conoptions = Settings2.Slot12.GetOleDbConnection()

        ' Each single quote in the name is doubled, e.g. O'Neil becomes O''Neil, before the name
        ' is spliced between two resource strings.
        sqlstring = ResourceStrings.GetString(29006) & Replace(CStr(dboOptionName), "'", "''") & ResourceStrings.GetString(7972)

        Dim command = New OleDbCommand(sqlstring, conoptions)
        reader = command.ExecuteReader()


        ' True when the query yields at least one row; the reader is closed on both branches
        ' before the result is returned.
        If reader.Read() Then
            reader.Close()
            dboOf = True
        Else
            reader.Close()
            dboOf = False
        End If

        Return dboOf
    End Function


    ''' <summary>
    ''' 返回指定option键的dboOption
    ''' </summary>
    ''' <param name="dboOptionName"></param>
    Public Shared Function ReadAccount(ByVal dboOptionName As Object) As AccountRecord

        Dim CusOption As AccountRecord
        Dim conoptions As OleDbConnection
        Dim sqlstring As String
        Dim reader As OleDbDataReader

        CusOption = New AccountRecord
        conoptions = Settings2.Slot12.GetOleDbConnection()
        sqlstring = ResourceStrings.GetString(29070) & Replace(CStr(dboOptionName), "'", "''") & ResourceStrings.GetString(7972)

        Dim command = New OleDbCommand(sqlstring, conoptions)
        reader = command.ExecuteReader()
        ' Columns 0, 1 and 2 of the first row fill Id, UserName and Email, and the Finally closes
        ' the reader even if a conversion throws.
        If reader.Read() Then
            Try
                CusOption.Id = CLng(reader.GetValue(0))
                CusOption.UserName = CStr(reader.GetValue(1))
                CusOption.Email = CStr(reader.GetValue(2))
            Finally
                reader.Close()
            End Try
            Return CusOption
        End If
        ' With no matching row, the record keeps its constructor defaults: Id 0 and empty strings.
        reader.Close()

        Return CusOption
    End Function


    Public Shared Function InsertRecord(ByVal info As Object) As Boolean

        Dim cmd As OleDbCommand
        Dim conoption As OleDbConnection
        Dim sqlstring As String
        Dim dbparameters As OleDbParameter()
        Dim result As Boolean

        ' OleDb binds parameters by position, not by name, so the two parameters must follow the
        ' order of the placeholders in this SQL text.
        sqlstring = ResourceStrings.GetString(29146)

        '分配参数
        dbparameters = New OleDbParameter() { _
                                             New OleDbParameter(ResourceStrings.GetString(22144), OleDbType.VarChar), _
                                             New OleDbParameter(ResourceStrings.GetString(29228), OleDbType.VarChar)}

        conoption = Settings2.Slot12.GetOleDbConnection()

        '创建数据库操作对象
        cmd = New OleDbCommand(sqlstring, conoption)

        If dbparameters IsNot Nothing Then
            cmd.Parameters.AddRange(dbparameters)
        End If

        '赋值
        dbparameters(0).Value = DirectCast(info, AccountRecord).UserName
        dbparameters(1).Value = DirectCast(info, AccountRecord).Email


        ' The values were assigned after AddRange, which works because the collection holds these
        ' same parameter objects. The result is True only when at least one row is affected.
        result = (cmd.ExecuteNonQuery > 0)

        Return result


    End Function


    Public Shared Function UpdateRecord(ByVal info As Object) As Boolean

        Dim cmd As OleDbCommand
        Dim conoption As OleDbConnection
        Dim sqlstring As String
        Dim dbparameters As OleDbParameter()
        Dim result As Boolean

        ' UserName appears twice: spliced into the SQL text with its quotes doubled to pick the
        ' row, and again as the first parameter value.
        sqlstring = ResourceStrings.GetString(29238) & Replace(CStr(DirectCast(info, AccountRecord).UserName), "'", "''") & ResourceStrings.GetString(7972)

        '分配参数
        dbparameters = New OleDbParameter() { _
                                             New OleDbParameter(ResourceStrings.GetString(22144), OleDbType.VarChar), _
                                             New OleDbParameter(ResourceStrings.GetString(29228), OleDbType.VarChar)}

        conoption = Settings2.Slot12.GetOleDbConnection()

        '创建数据库操作对象
        cmd = New OleDbCommand(sqlstring, conoption)

        If dbparameters IsNot Nothing Then
            cmd.Parameters.AddRange(dbparameters)
        End If

        '赋值
        dbparameters(0).Value = DirectCast(info, AccountRecord).UserName
        dbparameters(1).Value = DirectCast(info, AccountRecord).Email

        ' True only when at least one row is affected, so a UserName that matches no row gives
        ' False.
        result = (cmd.ExecuteNonQuery > 0)

        Return result

    End Function


    Public Shared Function DeleteRecord(ByVal info As Object) As Boolean

        Dim cmd As OleDbCommand
        Dim conoption As OleDbConnection
        Dim sqlstring As String
        Dim result As Boolean

        ' info goes through CStr, so callers pass the key value itself rather than an
        ' AccountRecord; quotes in it are doubled as in the other queries.
        sqlstring = ResourceStrings.GetString(29328) & Replace(CStr(info), "'", "''") & ResourceStrings.GetString(7972)

        conoption = Settings2.Slot12.GetOleDbConnection()

        '创建数据库操作对象
        cmd = New OleDbCommand(sqlstring, conoption)


        ' Returns False when no row was deleted, e.g. for a name that matches nothing.
        result = (cmd.ExecuteNonQuery > 0)
        Return result
    End Function
End Class
End Namespace
