Imports AppCore

' The goods screen (TagPrinting.DataBrowserForm, 商品信息维护), the tag window
' (BarcodePrinting.BarcodePrintForm) and the printer settings page (PrinterSetup.PrinterSettingsForm),
' behind the login as in PurchasesTests.
Public Class GoodsTests
    Private Shared Function OpenScreen() As TagPrinting.DataBrowserForm
        PurchasesTests.NewDatabase()
        Dim screen As New TagPrinting.DataBrowserForm()
        screen.Show()
        PurchasesTests.Pump()
        Return screen
    End Function

    <Fact>
    Public Sub OpeningStopsAtTheCategoryTreeWhoseSqlIsHidden()
        Using errors As New ScreenErrors(), screen As TagPrinting.DataBrowserForm = OpenScreen()
            Assert.IsType(Of DataException)(Assert.Single(errors.Caught))
            Assert.Equal(1, screen.TreeView1.Nodes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub NewUnlocksABlankFormAndCancelLocksItAgain()
        Using errors As New ScreenErrors(), screen As TagPrinting.DataBrowserForm = OpenScreen()
            screen.CheckBox1.Checked = False
            screen.MyTextBox1.Text = "旧名称"
            ' The last step asks the code counter for the next goods code; its SQL is hidden.
            Assert.IsType(Of ArgumentException)(Record.Exception(Sub() screen.ToolStripLabel1.PerformClick()))
            Assert.Equal("", screen.MyTextBox1.Text)
            Assert.False(screen.MyTextBox1.ReadOnly)
            Assert.True(screen.ToolStripButton3.Enabled)
            Assert.False(screen.ToolStripLabel1.Enabled)
            screen.ToolStripButton1.PerformClick()
            Assert.True(screen.MyTextBox1.ReadOnly)
            Assert.False(screen.ToolStripButton3.Enabled)
            Assert.True(screen.ToolStripLabel1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EditSaveAndDeleteStopWhereTheRecordsCodeIsEncoded()
        Using errors As New ScreenErrors(), screen As TagPrinting.DataBrowserForm = OpenScreen()
            screen.MyTextBox2.Text = "K001"
            ' Each first reads the form into a record, whose second code comes from a COM object
            ' named by a hidden ProgId, which CreateObject cannot make here.
            For Each button As ToolStripItem In {screen.ToolStripLabel2, screen.ToolStripButton3, screen.ToolStripButton2}
                Assert.Contains("ActiveX", Record.Exception(Sub() button.PerformClick()).Message)
            Next
            Assert.False(screen.ToolStripButton3.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TheDiscountedPriceFollowsPriceTimesDiscount()
        Using errors As New ScreenErrors(), screen As TagPrinting.DataBrowserForm = OpenScreen()
            screen.MyTextBox13.Text = "12.5"
            screen.MyTextBox14.Text = "0.8"
            Assert.Equal("10", screen.MyTextBox15.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PrintingATagOpensTheTagWindowFromTheToolbarAndTheGridMenu()
        Using errors As New ScreenErrors(), screen As TagPrinting.DataBrowserForm = OpenScreen()
            For Each item As ToolStripItem In {screen.ToolStripButton5, screen.PrintTagMenuItem}
                Using answers As New ScreenAnswers()
                    item.PerformClick()
                    Assert.Contains(answers.Shown, Function(f) TypeOf f Is BarcodePrinting.BarcodePrintForm)
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TheTagWindowSaysItHasNoLayoutAndAFailedPrintClosesIt()
        Dim tag As New Startup.StartupState() With {.Subtitle = "K001", .Title = "衬衫", .Height = 99}
        Dim window As New BarcodePrinting.BarcodePrintForm(tag)
        Using answers As New ScreenAnswers(Sub(shown) shown.BeginInvoke(Sub() PurchasesTests.Click(window.CrystalButton1)))
            window.ShowDialog()
            ' The layout file's name is hidden, so none is read: one notice. Printing the empty
            ' preview fails into the second notice, and the window closes after printing.
            Assert.Equal(2, answers.Shown.OfType(Of App.Dialogs2.ConfirmDialog)().Count())
        End Using
        Assert.True(window.IsDisposed OrElse Not window.Visible)
    End Sub

    <Fact>
    Public Sub PrinterSettingsShowTheStoredTextsAndSaveReloadsThem()
        Settings2.Values.PrintText1 = "旧"
        Using page As New PrinterSetup.PrinterSettingsForm()
            page.Show()
            ' Load reads the INI again; its file name is hidden, so the stored texts are empty.
            Assert.Equal("", page.MyTextBox1.Text)
            page.MyTextBox1.Text = "本店"
            Using answers As New ScreenAnswers()
                PurchasesTests.Click(page.CrystalButton1)
                Assert.Equal(1, answers.Shown.Count)
            End Using
            Assert.Equal("", Settings2.Values.PrintText1)
        End Using
    End Sub
End Class
