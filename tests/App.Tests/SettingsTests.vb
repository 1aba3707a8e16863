Imports System.IO
Imports AppCore
Imports Interop
Imports Localization

Public Class SettingsTests
    <Fact>
    Public Sub SettingsStartsAndSyncsWithNoIniFile()
        ' The first use runs Settings2's Sub New: connectors, connection settings and records.
        Assert.IsType(Of DataAccess9.DatabaseConnector)(Settings2.Slot12)
        Assert.IsType(Of bi.AppSettings)(Settings2.Slot09)
        Settings2.SyncConfigFiles()
        Assert.Equal("", Settings2.Values.PrintText1)
        Assert.Equal("", Settings2.Values.AutoNumber)
    End Sub

    <Fact>
    Public Sub SyncRunsWhenTheIniPathNamesTheProgramFolder()
        ' With the file name hidden, the code's INI path is the program folder itself: nothing
        ' can be written there, and the start still reads its defaults without an error.
        Dim ini As String = Application.StartupPath & ResourceStrings.GetString(3934)
        Assert.True(Directory.Exists(ini))
        Assert.False(IniFileApi.WriteValue(ini, ResourceStrings.GetString(7678), ResourceStrings.GetString(7692), "x"))
        Settings2.SyncConfigFiles()
        Assert.Equal("", Settings2.Values.PrintText1)
    End Sub

    <Fact>
    Public Sub IniValueWrittenReadsBack()
        Dim ini As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".ini")
        Try
            Assert.Equal("none", IniFileApi.dpy(ini, "打印", "店名", "none"))
            Assert.True(IniFileApi.WriteValue(ini, "打印", "店名", "旗舰店"))
            Assert.True(IniFileApi.WriteValue(ini, "系统", "标题", "a"))
            Assert.True(IniFileApi.WriteValue(ini, "打印", "地址", "一号"))
            Assert.True(IniFileApi.WriteValue(ini, "打印", "店名", "二店"))
            Assert.Equal("二店", IniFileApi.dpy(ini, "打印", "店名", ""))
            Assert.Equal("一号", IniFileApi.dpy(ini, "打印", "地址", ""))
            Assert.Equal("a", IniFileApi.dpy(ini, "系统", "标题", ""))
            Assert.Equal("", IniFileApi.dpy(ini, "系统", "店名", ""))
        Finally
            File.Delete(ini)
        End Try
    End Sub

    <Fact>
    Public Sub DtnAndDtoRoundTrip()
        Dim sealed As String = Settings2.dtn("13800000000", "13800000000")
        Assert.NotEqual("13800000000", sealed)
        Assert.Equal(sealed, Settings2.dtn("13800000000", "13800000000"))
        Assert.Equal("13800000000", Settings2.dto(sealed, "13800000000"))
        ' What cannot be decrypted, such as a hidden constant's empty stand-in, gives "".
        Assert.Equal("", Settings2.dto("", ""))
        Assert.Equal("", Settings2.dto(sealed, "other"))
    End Sub

    <Fact>
    Public Sub LoginConnectionTakesPortFromTitleAndDatabaseFromSuffix()
        ' BuildPath puts the per-user database name in _suffix; the handshake's SetTitle sets
        ' _title. With no server named, the open is refused, not an error.
        Dim info As New Configuration.SettingsLoader()
        info.SetTitle("3306")
        info._suffix = "shop_MTM4MDA"
        Dim connector As New DataAccess9.DatabaseConnector(DataAccess9.DatabaseConnector.ConnectionMode.Mysql)
        connector._mySqlSession.ApplyInfo(info)
        Assert.False(connector.TryOpen())
    End Sub

    <Fact>
    Public Sub StoredAccountDecryptsAndEmptyMeansNotSet()
        Assert.Equal("店长", Settings2.DecryptValue(Settings2.EncryptValue("店长", ""), ""))
        Assert.Equal("", Settings2.DecryptValue("", ""))
    End Sub
End Class
