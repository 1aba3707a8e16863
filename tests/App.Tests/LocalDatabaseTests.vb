' The local database (Settings2.Slot12, OleDb in the program) on a SQLite file made from the shipped schema.
Public Class LocalDatabaseTests
    <Fact>
    Public Sub CustomerRowsAreWrittenAndReadThroughSlot12()
        UseDatabase()
        Dim record As New App.Timing2.SessionInfo() With {.Label = "张三", .Timestamp = #5/1/2024#, .Rate = 1.5, .Amount = 2, .Total = 3.25, .Title = "K01", .Note = "备注", .Description = "东街"}
        Assert.True(DataAccess6.QueryHelper.InsertRecord(record))
        record.Total = 4.5
        Assert.True(DataAccess6.QueryHelper.UpdateRecord(record))
        Dim read As App.Timing2.SessionInfo = DataAccess6.QueryHelper.ReadRecord("张三")
        Assert.Equal({"张三", "K01", "备注", "东街"}, {read.Label, read.Title, read.Note, read.Description})
        Assert.Equal(#5/1/2024#, read.Timestamp)
        Assert.Equal({1.5, 2, 4.5}, {read.Rate, read.Amount, read.Total})
        Assert.True(DataAccess6.QueryHelper.ExecuteDelete("张三"))
        Assert.False(DataAccess6.QueryHelper.HasRecord("张三"))
    End Sub

    <Fact>
    Public Sub MissingFileIsNotOpenedNorMade()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".db")
        Assert.False(AppCore.Settings2.Slot12.TryConnect(path, ""))
        Assert.False(IO.File.Exists(path))
        Dim picker As New DateTimePicker()
        Assert.Equal(0, DataAccess6.QueryHelper.GetFilteredTable(picker, picker, "赊销").Rows.Count)
    End Sub
End Class
