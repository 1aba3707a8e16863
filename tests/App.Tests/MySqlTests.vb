Imports AppCore

''' <summary>
''' The MySQL jobs against MariaDB on 127.0.0.1: database, user and password "app" with
''' src/Database/schema.mysql.sql loaded (bash .ci/run does it; README "MySQL server").
''' </summary>
Public Class MySqlTests
    ' The data classes take their connection from Settings2.Slot11, as the program's do.
    Private Shared Function OpenSlot11() As MySql.Data.MySqlClient.MySqlConnection
        Settings2.Slot11._mySqlSession.Configure("127.0.0.1", "3306", "app", "app", "app")
        Assert.True(Settings2.Slot11.TryOpen(), "no MariaDB with database app on 127.0.0.1: bash .ci/run starts it")
        Return Settings2.Slot11.GetMySqlConnection()
    End Function

    <Fact>
    Public Sub MemberRowIsInsertedReadUpdatedAndDeleted()
        Dim conn = OpenSlot11()
        Dim member As New Accounts.AccountRecord With {.SequenceNumber = 7001, .ZhangHao = "张三", .Identifier = "机器一"}
        Assert.True(AccountData.AccountDataAccess.InsertAccount(member))
        ' 编号 is numbered by the server; the newest is the highest.
        Dim key As Long = AccountData.AccountDataAccess.GetFirstInt("", conn)
        Assert.True(AccountData.AccountDataAccess.AccountExists(key))
        Assert.Equal("张三", AccountData.AccountDataAccess.ReadAccount(key).ZhangHao)
        member.ZhangHao = "李四"
        Assert.True(AccountData.AccountDataAccess.UpdateAccount(member))
        Dim read As Accounts.AccountRecord = AccountData.AccountDataAccess.ReadAccount(key)
        Assert.Equal({"7001", "李四", "机器一", member.RegistrationDate.ToString()}, {read.SequenceNumber.ToString(), read.ZhangHao, read.Identifier, read.RegistrationDate.ToString()})
        Assert.True(AccountData.AccountDataAccess.DeleteAccount(key))
        Assert.False(AccountData.AccountDataAccess.AccountExists(key))
        Settings2.Slot11.IsConnected()
    End Sub

    <Fact>
    Public Sub BindingRowIsInsertedReadUpdatedAndDeleted()
        OpenSlot11()
        App.Data.MySqlDataAccess.DeleteRecord("K7002") ' what a failed run left
        Dim record As New Licensing.LicenseInfo With {.SerialNumber = 7002, .ZhangHao = "张三", .DianNaoShiBieMa = "机器一", .DianNaoRiQi = "2024-05-06 07:08:09", .AppId = "a1", .AppDate = "K7002"}
        Assert.True(App.Data.MySqlDataAccess.InsertRecord(record))
        Assert.True(App.Data.MySqlDataAccess.RecordExists("K7002"))
        Assert.Equal("机器一", App.Data.MySqlDataAccess.ReadRecord("K7002").DianNaoShiBieMa)
        record.DianNaoShiBieMa = "机器二"
        record.DianNaoRiQi = "2024-05-06 07:09:00"
        Assert.True(App.Data.MySqlDataAccess.UpdateRecord(record))
        Dim read As Licensing.LicenseInfo = App.Data.MySqlDataAccess.ReadRecord("K7002")
        Assert.Equal({"7002", "张三", "机器二", "2024-05-06 07:09:00", "a1", "K7002"}, {read.SerialNumber.ToString(), read.ZhangHao, read.DianNaoShiBieMa, read.DianNaoRiQi, read.AppId, read.AppDate})
        Assert.True(App.Data.MySqlDataAccess.DeleteRecord("K7002"))
        Assert.False(App.Data.MySqlDataAccess.RecordExists("K7002"))
        Settings2.Slot11.IsConnected()
    End Sub

    <Fact>
    Public Sub OrderRowIsReadListedAndDeleted()
        Dim conn = OpenSlot11()
        OrderStore.OrderDataAccess.DeleteOrderRecord("D7003") ' what a failed run left
        ' The class's insert and update SQL is hidden, so the row comes in through the connector.
        Dim insert As New MySql.Data.MySqlClient.MySqlCommand("insert into cw_dahuan values (?p0, ?p1, ?p2, ?p3, ?p4, ?p5)", conn)
        Dim values As Object() = {7003, New Date(2024, 5, 6, 7, 8, 9), "D7003", "标一", "张三", "已付"}
        For i As Integer = 0 To 5
            insert.Parameters.AddWithValue("?p" & i, values(i))
        Next
        insert.ExecuteNonQuery()
        Assert.True(OrderStore.OrderDataAccess.RecordExists("D7003"))
        Dim order As Orders.OrderRecord = OrderStore.OrderDataAccess.ReadOrderRecord("D7003")
        Assert.Equal({"7003", "D7003", "标一", "张三", "已付"}, {order.SerialNumber.ToString(), order.DingDanHao, order.BiaoMing, order.ZhangHao, order.DingDanZhuangTai})
        Assert.Equal(New Date(2024, 5, 6, 7, 8, 9), order.TianJiaRiQi)
        Dim day As New DateTimePicker With {.Value = New Date(2024, 5, 6)}
        Dim nextDay As New DateTimePicker With {.Value = New Date(2024, 5, 7)}
        Assert.Equal(1, OrderStore.OrderDataAccess.GetOrdersTable(day, nextDay).Select("DaHuanDanHao = 'D7003'").Length)
        Assert.True(OrderStore.OrderDataAccess.DeleteOrderRecord("D7003"))
        Assert.False(OrderStore.OrderDataAccess.RecordExists("D7003"))
        Settings2.Slot11.IsConnected()
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedByTryOpen()
        ' As the login joins it: a connector of its own, its settings applied from a SettingsLoader.
        Dim info As New Configuration.SettingsLoader()
        info._host = "127.0.0.1"
        info.SetTitle("3306")
        info._path = "app"
        info._suffix = "app"
        info._prefix = "wrong"
        Dim connector As New DataAccess9.DatabaseConnector(DataAccess9.DatabaseConnector.ConnectionMode.Mysql)
        connector._mySqlSession.ApplyInfo(info)
        Assert.False(connector.TryOpen())
        info._prefix = "app"
        connector._mySqlSession.ApplyInfo(info)
        Assert.True(connector.TryOpen(), "no MariaDB with database app on 127.0.0.1: bash .ci/run starts it")
        connector.IsConnected()
    End Sub
End Class
