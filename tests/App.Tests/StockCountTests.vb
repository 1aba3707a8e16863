Imports System.Reflection

' The stock count screen (App.Records2.MainForm, 库存盘存) as the main window makes it, behind the
' login: the local database on Settings2.Slot12 and an operator in Slot09. Its dialogs are answered
' once they are on screen, as a user would.
Public Class StockCountTests
    ' Errors that reach the message loop; without a handler Mono would show its error window.
    Private Shared ReadOnly LoopErrors As New List(Of Exception)
    Private Shared ReadOnly Waiting As New List(Of Timer)

    Shared Sub New()
        AddHandler Application.ThreadException, Sub(s, e) LoopErrors.Add(e.Exception)
    End Sub

    Private Shared Function NewScreen(ParamArray rows As String()) As App.Records2.MainForm
        UseDatabase(rows)
        Dim clerk As New bi.AppSettings()
        clerk.gwf = "店员甲"
        AppCore.Settings2.Slot09 = clerk
        LoopErrors.Clear()
        For Each timer As Timer In Waiting
            timer.Dispose()
        Next
        Dim screen As New App.Records2.MainForm()
        screen.Show()
        Return screen
    End Function

    ' Acts on the first visible form of type T (that match accepts) once the modal loop that shows
    ' it is running.
    Private Shared Sub WhenShown(Of T As Form)(ByVal act As Action(Of T), Optional ByVal match As Func(Of Form, Boolean) = Nothing)
        Dim timer As New Timer With {.Interval = 50}
        Waiting.Add(timer)
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If TypeOf open Is T AndAlso open.Visible AndAlso (match Is Nothing OrElse match(open)) Then
                                           timer.Dispose()
                                           act(CType(open, T))
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    Private Shared Sub Answer(ByVal ok As Boolean, ByVal shown As List(Of String))
        WhenShown(Of App.Dialogs2.ConfirmDialog)(Sub(dialog)
                                                     shown.Add(dialog.GetType().Name)
                                                     If ok Then dialog.CommandLink1.PerformClick() Else dialog.CommandLink2.PerformClick()
                                                 End Sub)
    End Sub

    ' Types the path into Mono's file dialog and presses its open/save button.
    Private Shared Sub ChooseFile(ByVal path As String)
        WhenShown(Of Form)(Sub(window)
                               Dim owner As Object = window.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(window)
                               CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner), ComboBox).Text = path
                               CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner), Button).PerformClick()
                           End Sub, Function(window) window.GetType().DeclaringType Is GetType(CommonDialog))
    End Sub

    Private Shared Function Run(ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    Private Shared Sub Pump(ByVal worker As ComponentModel.BackgroundWorker)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While worker.IsBusy
        Application.DoEvents()
    End Sub

    Private Shared Function Item() As dd.AppState
        Dim picked As New dd.AppState()
        picked.nzh = "010001"
        picked.nzi = "衬衫"
        picked.nzl = "白"
        picked.nzs = 5
        picked.nzt = "6900001"
        Return picked
    End Function

    <Fact>
    Public Sub LoadShowsTheFirstFreeNumberAndOnlyTheBlankRow()
        Using screen = NewScreen()
            Dim first As String = screen.MyLineTextBox3.Text
            Assert.EndsWith("1", first)
            Assert.Equal(14, screen.DataGridView1.ColumnCount)
            Assert.Equal(1, screen.DataGridView1.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub NewNumberSkipsANumberAlreadySaved()
        Using screen = NewScreen()
            Dim first As String = screen.MyLineTextBox3.Text
            Assert.True(DataAccess6.QueryHelper.InsertRecord(New App.Timing2.SessionInfo() With {.Label = first}))
            screen.ToolStripButton6.PerformClick()
            Assert.Equal(first.Substring(0, first.Length - 1) & "2", screen.MyLineTextBox3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PickedItemAddsALineAndTheSameItemAgainCountsOneMore()
        Using screen = NewScreen()
            Run(screen, "AppendRecord", Item())
            Assert.Equal(2, screen.DataGridView1.RowCount)
            Assert.Equal({"010001", "衬衫", "白"}, {screen.DataGridView1.Rows(0).Cells(0).Value, screen.DataGridView1.Rows(0).Cells(1).Value, screen.DataGridView1.Rows(0).Cells(2).Value})
            Assert.Equal("1", screen.DataGridView1.Rows(0).HeaderCell.Value)
            Assert.True(CBool(Run(screen, "SyncRecord", Item())))
            Assert.Equal({6.0, 1.0}, {CDbl(screen.DataGridView1.Rows(0).Cells(10).Value), CDbl(screen.DataGridView1.Rows(0).Cells(11).Value)})
            Assert.Equal("5", screen.DataGridView2.Columns(9).HeaderText)
        End Using
    End Sub

    <Fact>
    Public Sub CountCellTakesDigitsAndBackspaceOnly()
        Using screen = NewScreen()
            For Each key As Char In {"7"c, ChrW(8), "a"c, "-"c, ChrW(13)}
                Dim press As New KeyPressEventArgs(key)
                Run(screen, "FilterKeyPress", Nothing, press)
                Assert.Equal(Not (Char.IsDigit(key) OrElse key = ChrW(8)), press.Handled)
            Next
        End Using
    End Sub

    ' Book 5 of each of three items, the first picked twice (counted 6): the totals row follows
    ' the repeated pick and the context-menu delete, which keeps the blank last row.
    <Fact>
    Public Sub RepeatedPickAndDeleteRowLeaveTotalsThatAgreeWithTheLines()
        Using screen = NewScreen()
            For Each code As String In {"010001", "010002", "010003", "010001"}
                Dim picked As dd.AppState = Item()
                picked.nzh = code
                screen.MyTextBox3.Text = code
                WhenShown(Of RecordBrowser.RecordBrowserForm)(Sub(list)
                                                                  Pump(list.BackgroundWorker1)
                                                                  AppCore.Settings2.Slot24 = picked
                                                                  list.Close()
                                                              End Sub)
                Run(screen, "OnKeyPressed", screen.MyTextBox3, New KeyPressEventArgs(ChrW(13)))
            Next
            Dim grid As DataGridView = screen.DataGridView1
            Dim totals As Func(Of String()) = Function() {screen.DataGridView2.Columns(9).HeaderText, screen.DataGridView2.Columns(10).HeaderText, screen.DataGridView2.Columns(11).HeaderText}
            Assert.Equal(4, grid.RowCount)
            Assert.Equal({"15", "16", "1"}, totals())
            grid.CurrentCell = grid.Rows(1).Cells(0)
            screen.DeleteToolStripMenuItem.PerformClick()
            grid.CurrentCell = grid.Rows(2).Cells(0)
            screen.DeleteToolStripMenuItem.PerformClick()
            Assert.Equal(3, grid.RowCount)
            Assert.Equal({"010001", "010003", "1", "2"}, {grid.Rows(0).Cells(0).Value, grid.Rows(1).Cells(0).Value, grid.Rows(0).HeaderCell.Value, grid.Rows(1).HeaderCell.Value})
            Assert.Equal({"10", "11", "1"}, totals())
        End Using
    End Sub

    <Fact>
    Public Sub NewDocumentClearsTheLinesAndNoteOnlyWhenConfirmed()
        Using screen = NewScreen()
            Run(screen, "AppendRecord", Item())
            screen.MyLineTextBox2.Text = "月底盘点"
            Dim shown As New List(Of String)
            Answer(False, shown)
            screen.ToolStripButton1.PerformClick()
            Assert.Equal(2, screen.DataGridView1.RowCount)
            Answer(True, shown)
            screen.ToolStripButton1.PerformClick()
            Assert.Equal({"ConfirmDialog", "ConfirmDialog"}, shown)
            Assert.Equal(1, screen.DataGridView1.RowCount)
            Assert.Equal("", screen.MyLineTextBox2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClearLinesEmptiesTheGridAfterConfirm()
        Using screen = NewScreen()
            Run(screen, "AppendRecord", Item())
            Dim number As String = screen.MyLineTextBox3.Text
            Answer(True, New List(Of String))
            screen.ToolStripButton5.PerformClick()
            Assert.Equal(1, screen.DataGridView1.RowCount)
            Assert.Equal(number, screen.MyLineTextBox3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpenDocumentFillsNumberDateAndNoteFromTheChosenRow()
        ' dn.EditSession lists xsdsk rows of the chosen type (its name hidden, so '') between the two
        ' dates, compared as the text that Format gives them.
        Dim day As String = Format(#1/1/2024#, "")
        Using screen = NewScreen("insert into clkh (khmc,clrq,yj,mj,je,khdm,bz,dz) values ('202401011','2024-01-01',1,2,3,'K','备注','东街')", "insert into xsdsk values ('202401011','" & day & "','x1','')", "insert into daysk values ('x1')")
            WhenShown(Of dn.EditSession)(Sub(dialog)
                                             dialog.DateTimePicker1.Value = #1/1/2024#
                                             dialog.DateTimePicker2.Value = #12/31/2024#
                                             dialog.RadioButton2.Checked = True
                                             Run(dialog, "CrystalButton1_MouseClick", dialog.CrystalButton1, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                             Pump(dialog.BackgroundWorker2)
                                             dialog.DataGridView1.CurrentCell = dialog.DataGridView1.Rows(0).Cells(0)
                                             Run(dialog, "DataGridView1_MouseDoubleClick", dialog.DataGridView1, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                                         End Sub)
            screen.ToolStripButton2.PerformClick()
            Pump(screen.BackgroundWorker1)
            Assert.Equal({"202401011", day, "备注"}, {screen.MyLineTextBox3.Text, screen.MyLineTextBox4.Text, screen.MyLineTextBox2.Text})
            ' The lines' SQL is hidden: none come back, and the screen is usable again.
            Assert.True(screen.Enabled)
            Assert.Equal(1, screen.DataGridView1.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteDocumentRunsToTheLinesDeleteWhoseSqlIsHidden()
        Using screen = NewScreen("insert into clkh (khmc,clrq,yj,mj,je,khdm,bz,dz) values ('202401011','2024-01-01',1,2,3,'K','备注','东街')")
            screen.MyLineTextBox3.Text = "202401011"
            Answer(True, New List(Of String))
            Assert.ThrowsAny(Of Exception)(Sub() screen.ToolStripButton3.PerformClick())
            Assert.True(DataAccess6.QueryHelper.HasRecord("202401011"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveDraftWithNoLinesOnlyTellsTheUser()
        Using screen = NewScreen()
            Dim shown As New List(Of String)
            WhenShown(Of Dialogs.TitleDragForm)(Sub(notice)
                                                    shown.Add("notice")
                                                    notice.CommandLink1.PerformClick()
                                                End Sub)
            screen.ToolStripButton4.PerformClick()
            Assert.Equal({"notice"}, shown)
            Assert.False(DataAccess6.QueryHelper.HasRecord(screen.MyLineTextBox3.Text))
        End Using
    End Sub

    <Fact>
    Public Sub SaveDraftStopsAtTheTimeJoinedWithHiddenSeparators()
        Using screen = NewScreen("insert into clkh (khmc,clrq,yj,mj,je,khdm,bz,dz) values ('202401011','2024-01-01',1,2,3,'K','备注','东街')")
            Run(screen, "AppendRecord", Item())
            screen.MyLineTextBox3.Text = "202401011"
            Assert.Throws(Of InvalidCastException)(Sub() screen.ToolStripButton4.PerformClick())
            Assert.Equal("东街", DataAccess6.QueryHelper.ReadRecord("202401011").Description)
        End Using
    End Sub

    <Fact>
    Public Sub PostLoadsTheStockThenStopsAtTheTimeBeforeWriting()
        Using screen = NewScreen("insert into clkh (khmc,clrq,yj,mj,je,khdm,bz,dz) values ('202401011','2024-01-01',1,2,3,'K','备注','东街')")
            Run(screen, "AppendRecord", Item())
            screen.MyLineTextBox3.Text = "202401011"
            Answer(True, New List(Of String))
            screen.ToolStripButton7.PerformClick()
            Dim stock As FieldInfo = screen.GetType().GetField("_dataTable", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim emptied As Object = stock.GetValue(screen)
            Pump(screen.BackgroundWorker2)
            ' The stock table came back (empty: its SQL does not run here); the completion then
            ' stops at the time, before any write, and leaves the screen disabled.
            Assert.NotSame(emptied, stock.GetValue(screen))
            Assert.False(screen.Enabled)
            Assert.Equal("东街", DataAccess6.QueryHelper.ReadRecord("202401011").Description)
        End Using
    End Sub

    <Fact>
    Public Sub PickByCodeOpensTheItemListWithTheTypedCode()
        Using screen = NewScreen("insert into ujh24 values ('01','上衣','m1')", "insert into nay0a values ('010001','衬衫','白','u1','f1','01','m1')")
            screen.MyTextBox3.Text = "衬衫"
            Dim typed As String = Nothing
            WhenShown(Of RecordBrowser.RecordBrowserForm)(Sub(list)
                                                              typed = list.MyTextBox3.Text
                                                              Pump(list.BackgroundWorker1)
                                                              list.Close()
                                                          End Sub)
            Run(screen, "OnKeyPressed", screen.MyTextBox3, New KeyPressEventArgs(ChrW(13)))
            Assert.Equal("衬衫", typed)
            ' The list's table name is hidden, so it stays empty: nothing is picked or added.
            Assert.Equal("", CType(AppCore.Settings2.Slot24, dd.AppState).nzh)
            Assert.Equal(1, screen.DataGridView1.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub PickByPriceOpensTheGoodsSearchWithTheTypedCode()
        Using screen = NewScreen()
            screen.RadioButton2.Checked = True
            screen.MyTextBox3.Text = "衬衫"
            Dim typed As String = Nothing
            WhenShown(Of App.DataBrowser.DataBrowserForm)(Sub(search)
                                                              typed = search.MyTextBox3.Text
                                                              Pump(search.BackgroundWorker1)
                                                              search.Close()
                                                          End Sub)
            Run(screen, "OnKeyPressed", screen.MyTextBox3, New KeyPressEventArgs(ChrW(13)))
            Assert.Equal("衬衫", typed)
            Assert.Equal("", CType(AppCore.Settings2.Slot23, Startup.StartupState).Subtitle)
            Assert.Equal(1, screen.DataGridView1.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesNoFileWhoseExtensionItCannotName()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".xls")
        Using screen = NewScreen()
            ChooseFile(path)
            screen.ToolStripButton8.PerformClick()
            Assert.False(IO.File.Exists(path))
        End Using
    End Sub

    <Fact>
    Public Sub ImportShowsTheReadersNoticeAndSavesNothing()
        Dim path As String = IO.Path.GetTempFileName() & ".xls"
        IO.File.WriteAllText(path, "")
        Using screen = NewScreen()
            Dim shown As New List(Of String)
            ChooseFile(path)
            WhenShown(Of Dialogs.TitleDragForm)(Sub(notice)
                                                    shown.Add("notice")
                                                    notice.CommandLink1.PerformClick()
                                                End Sub)
            screen.ToolStripButton9.PerformClick()
            Assert.Equal({"notice"}, shown)
            Assert.Equal(1, screen.DataGridView1.RowCount)
            Assert.False(DataAccess6.QueryHelper.HasRecord(screen.MyLineTextBox3.Text))
        End Using
    End Sub
End Class
