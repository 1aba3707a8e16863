' Shop settings and database upkeep, driven as in RecordsTests (its RecordScreens module).
Public Class UpkeepTests
    <Fact>
    Public Sub ShopSettingsStopAtTheHiddenCodeSeedQuery()
        UseDatabase()
        SignIn("")
        Using settings As New App.Ui2.MainForm()
            Present(settings)
            Dim seed As App.Forms2.MainForm = CType(settings._presenter, App.Forms2.MainForm)
            Assert.IsType(Of PrinterSetup.PrinterSettingsForm)(settings._model)
            ' The seed tab's load stops at its hidden query, before it shows the next free code.
            Assert.IsType(Of ArgumentException)(Failures.Single())
            Assert.Equal("", seed.MyTextBox1.Text)
            Type(seed.MyTextBox1, "800001")
            ' Saving the seed runs its hidden update, which nothing catches.
            Assert.IsType(Of ArgumentException)(Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Click(seed.CrystalButton2)).InnerException)
            ' Auto-numbering is written to the INI under the program folder's hidden file name:
            ' nothing is written, and the setting stays unset.
            seed.CheckBox1.Checked = True
            Assert.Equal("", AppCore.Settings2.Values.AutoNumber)
        End Using
    End Sub

    <Fact>
    Public Sub UpkeepDialogHostsItsFourPages()
        Using upkeep As New TabbedDialogs.MainForm()
            Present(upkeep)
            Assert.IsType(Of dv.MainForm)(upkeep._toolbarState)
            Assert.IsType(Of du.ImageList2)(upkeep._imageList)
            Assert.IsType(Of ExportTools.ExportForm)(upkeep._fontSettings)
            Assert.IsType(Of dw.ColorScheme)(upkeep._pageHandler)
            Assert.Equal(4, upkeep.TabControl1.Controls.Count)
            Assert.Equal(1.0, upkeep.Opacity)
        End Using
    End Sub

    <Fact>
    Public Sub BackupAndRestoreWantTheLocalDatabaseInTheProgramFolder()
        Using upkeep As New TabbedDialogs.MainForm()
            Present(upkeep)
            Dim backup As du.ImageList2 = CType(upkeep._imageList, du.ImageList2)
            Dim restore As ExportTools.ExportForm = CType(upkeep._fontSettings, ExportTools.ExportForm)
            ' No DATA file beside the program (and the restore's file name is hidden): each says
            ' it cannot open the database and changes nothing.
            Assert.Equal({"TitleDragForm", "TitleDragForm"}, Answering(Sub()
                Click(backup.CrystalButton1)
                Click(restore.CrystalButton1)
            End Sub))
            Assert.True(backup.CrystalButton1.Enabled AndAlso restore.CrystalButton1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ReceiptWaitScreenClosesItselfAfterItsTidyUp()
        Dim waiting As New LoadingScreens.LoadingForm()
        Present(waiting)
        Assert.True(waiting.LoadingCircle1.Active)
        Dim until As Date = Now.AddSeconds(5)
        While Not waiting.IsDisposed AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(waiting.IsDisposed)
        Assert.False(waiting.LoadingCircle1.Active)
    End Sub

    <Fact>
    Public Sub OnlineAccountIsRefusedByItsEmptiedPatterns()
        Dim stored As String = AppCore.Settings2.ReadRegistryStringC()
        Using account As New PasswordDialogs.PasswordForm()
            Present(account)
            Type(account.ImagedComboBox1, "13800000000")
            Type(account.MyTextBox1, "secret")
            ' Both boxes must match their patterns, which are empty: nothing is stored and no
            ' confirmation comes.
            Assert.Empty(Answering(Sub() Click(account.CrystalButton1)))
            Assert.Equal(stored, AppCore.Settings2.ReadRegistryStringC())
        End Using
    End Sub
End Class
