Imports System.Reflection
Imports Mono.Data.Sqlite
Imports AppCore

' The purchases-in screen (TagPrinting3.MainForm, 采购进货) and the batch picker it opens
' (Reporting2.DataExportForm), behind the login: an operator in Slot09 and the local database in
' Slot12 on a SQLite file made from the shipped schema.
Public Class PurchasesTests
    Friend Shared Function NewDatabase(ParamArray rows As String()) As String
        Dim path As String = UseDatabase(rows)
        Settings2.Slot09 = New bi.AppSettings()
        Return path
    End Function

    Friend Shared Function Query(ByVal path As String, ByVal sql As String) As Object
        Using connection As New SqliteConnection("Data Source=" & path)
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ' Pumps the screen's messages until done holds or two seconds pass.
    Friend Shared Sub Pump(Optional ByVal done As Func(Of Boolean) = Nothing)
        Dim until As Date = Now.AddSeconds(2)
        While Now < until AndAlso (done Is Nothing OrElse Not done())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Friend Shared Sub Raise(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        Try
            GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    Friend Shared Sub Click(ByVal target As Control)
        Raise(target, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    Private Shared Function OpenScreen() As TagPrinting3.MainForm
        Dim screen As New TagPrinting3.MainForm()
        screen.Show()
        Pump()
        Return screen
    End Function

    Private Shared Sub AddLine(ByVal screen As TagPrinting3.MainForm, ByVal code As String, ByVal quantity As Double)
        Dim line As New ge.OrderRecord() With {.Suffix = code, .Header = "衬衫", .Footer = "01", .Rate = 40, .Scale = 99, .Offset = quantity, .Weight = 1}
        GetType(TagPrinting3.MainForm).GetMethod("AddOrderRecord", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(screen, {line})
    End Sub

    <Fact>
    Public Sub OpensWithTheNextFreeBatchNumberAndAnEmptyGrid()
        Dim today As String = Format(Now, "yyyyMMdd")
        NewDatabase("INSERT INTO 配置基本信息 (icngtm, gicod, 手提条码) VALUES ('2024-05-01', '" & today & "001', '" & today & "001')")
        Using errors As New ScreenErrors(), screen As TagPrinting3.MainForm = OpenScreen()
            Assert.Equal(today & "002", screen.MyLineTextBox3.Text)
            Assert.Equal(15, screen.DataGridView1.Columns.Count)
            Assert.Equal(1, screen.DataGridView1.Rows.Count)
            ' The category tree's SQL is hidden: the empty table it gets cannot be viewed, and the
            ' load stops there.
            Assert.IsType(Of DataException)(Assert.Single(errors.Caught))
        End Using
    End Sub

    <Fact>
    Public Sub AddingALineWithItsCategoryGoesOnToTheCategoryLookup()
        NewDatabase()
        Using errors As New ScreenErrors(), screen As TagPrinting3.MainForm = OpenScreen()
            screen.MyTextBox2.Text = "K001"
            screen.MyTextBox1.Text = "衬衫"
            screen.MyTextBox13.Text = "99"
            screen.MyTextBox15.Text = "2"
            Using answers As New ScreenAnswers()
                Click(screen.CrystalButton1)
                Assert.Equal(1, answers.Shown.Count)
            End Using
            ' Combo nine is the line's category (the key the add checks); its lookup's SQL is hidden.
            Assert.IsType(Of SqliteException)(Record.Exception(Sub() screen.MyComboBox9.Text = "01"))
            Assert.IsType(Of SqliteException)(Record.Exception(Sub() Click(screen.CrystalButton1)))
            Assert.Equal(1, screen.DataGridView1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub PostingIsRefusedAsAlreadyPostedWhileItsStatusWordIsHidden()
        Dim path As String = NewDatabase()
        Using errors As New ScreenErrors(), screen As TagPrinting3.MainForm = OpenScreen()
            AddLine(screen, "K001", 2)
            AddLine(screen, "K002", 3)
            Assert.Equal(3, screen.DataGridView1.Rows.Count)
            ' A batch not yet saved reads back with an empty status, and the posted status word
            ' (hidden) is empty too, so the post stops at its one notice and writes nothing.
            Using answers As New ScreenAnswers()
                Click(screen.CrystalButton3)
                Assert.Equal(1, answers.Shown.Count)
            End Using
            Assert.Equal(0L, CLng(Query(path, "SELECT COUNT(*) FROM 配置基本信息")))
            Assert.Equal(3, screen.DataGridView1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub MenuDeleteRemovesTheCurrentLineAndTheFillerRowTakesItsPlace()
        NewDatabase()
        Using errors As New ScreenErrors(), screen As TagPrinting3.MainForm = OpenScreen()
            AddLine(screen, "K001", 2)
            AddLine(screen, "K002", 3)
            AddLine(screen, "K003", 4)
            Dim grid As DataGridView = screen.DataGridView1
            Dim filler As Integer = grid.Rows(3).Height
            grid.CurrentCell = grid.Rows(1).Cells(0)
            screen.DeleteMenuItem.PerformClick()
            grid.CurrentCell = grid.Rows(2).Cells(0)
            screen.DeleteMenuItem.PerformClick()
            Assert.Equal(3, grid.Rows.Count)
            Assert.Equal({"K001", "K003", "1", "2"}, {grid.Rows(0).Cells(0).Value, grid.Rows(1).Cells(0).Value, grid.Rows(0).HeaderCell.Value, grid.Rows(1).HeaderCell.Value})
            Assert.Equal({2.0, 4.0}, {grid.Rows(0).Cells(10).Value, grid.Rows(1).Cells(10).Value})
            Assert.Equal(filler + grid.RowTemplate.Height, grid.Rows(2).Height)
        End Using
    End Sub

    <Fact>
    Public Sub ClearingEmptiesTheGridAfterConfirming()
        NewDatabase()
        Using errors As New ScreenErrors(), screen As TagPrinting3.MainForm = OpenScreen()
            AddLine(screen, "K001", 2)
            Using answers As New ScreenAnswers()
                screen.ToolStripButton2.PerformClick()
                Assert.Equal(1, answers.Shown.Count)
            End Using
            Assert.Equal(1, screen.DataGridView1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub OpeningABatchTakesTheHeaderPickedInThePicker()
        Dim today As String = Format(Now, "yyyy-MM-dd")
        NewDatabase("INSERT INTO 采购单 (手提条码, 单据日期) VALUES ('B01', '" & today & "')",
                    "INSERT INTO 配置基本信息 (id, icngtm, gicod, gibar, gipc, gidxj, girjj, gifzk, gipdg, girmk, 手提条码) VALUES (7, '" & today & "', 'B01', '供应商甲', 5, 200, 495, '', '张三', '店员甲', 'B01')")
        Using errors As New ScreenErrors(), screen As TagPrinting3.MainForm = OpenScreen()
            Using answers As New ScreenAnswers(Sub(picker)
                                                    Dim grid As DataGridView = CType(picker, Reporting2.DataExportForm).DataGridView1
                                                    Pump(Function() grid.Rows.Count > 0)
                                                    grid.CurrentCell = grid.Rows(0).Cells(0)
                                                    Raise(grid, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                                                End Sub)
                screen.ToolStripButton6.PerformClick()
                Assert.IsType(Of Reporting2.DataExportForm)(Assert.Single(answers.Shown))
            End Using
            Pump(Function() screen.Enabled)
            Assert.Equal({"B01", "供应商甲", "张三"}, {screen.MyLineTextBox3.Text, screen.MyComboBox1.Text, screen.MyLineTextBox2.Text})
            Assert.True(screen.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub BrowsingForAnItemFillsTheEntryFieldsFromThePickedGoods()
        NewDatabase()
        Using errors As New ScreenErrors(), screen As TagPrinting3.MainForm = OpenScreen()
            Using answers As New ScreenAnswers(Sub(browser)
                                                    Settings2.Slot23 = New Startup.StartupState() With {.Subtitle = "K009", .Title = "衬衫", .Summary = "1009", .Height = 99, .Offset = 40}
                                                    browser.Close()
                                                End Sub)
                Click(screen.CrystalButton2)
                Assert.Contains(answers.Shown, Function(f) TypeOf f Is App.DataBrowser.DataBrowserForm)
            End Using
            Assert.Equal({"衬衫", "K009", "1009", "99", "40"}, {screen.MyTextBox1.Text, screen.MyTextBox2.Text, screen.MyTextBox4.Text, screen.MyTextBox13.Text, screen.MyTextBox16.Text})
        End Using
    End Sub

    <Fact>
    Public Sub DeletingABatchThatWasNeverSavedIsRefused()
        Dim path As String = NewDatabase()
        Using errors As New ScreenErrors(), screen As TagPrinting3.MainForm = OpenScreen()
            Using answers As New ScreenAnswers()
                screen.ToolStripButton3.PerformClick()
                ' The question, then the notice that no such batch exists.
                Assert.Equal(2, answers.Shown.Count)
            End Using
            Assert.Equal(0L, CLng(Query(path, "SELECT COUNT(*) FROM 配置基本信息")))
        End Using
    End Sub

    <Fact>
    Public Sub PrintingATagOpensTheTagWindowForTheClickedLine()
        NewDatabase()
        Using errors As New ScreenErrors(), screen As TagPrinting3.MainForm = OpenScreen()
            AddLine(screen, "K001", 2)
            screen.DataGridView1.CurrentCell = screen.DataGridView1.Rows(0).Cells(0)
            Click(screen.DataGridView1)
            Using answers As New ScreenAnswers()
                screen.PrintTagMenuItem.PerformClick()
                Assert.Contains(answers.Shown, Function(f) TypeOf f Is BarcodePrinting.BarcodePrintForm)
            End Using
        End Using
    End Sub
End Class

' Collects what the screens' message loop raises while it lives (a Load or a worker's completion
' that fails), so that no error window stops the run.
Friend Class ScreenErrors
    Implements IDisposable
    Public ReadOnly Caught As New List(Of Exception)
    Private ReadOnly _handler As Threading.ThreadExceptionEventHandler = Sub(sender, e) Caught.Add(e.Exception)

    Public Sub New()
        AddHandler Application.ThreadException, _handler
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, _handler
    End Sub
End Class

' Answers the modal windows that open while it lives: a message or question (ConfirmDialog and
' TitleDragForm) with OK, any other window once by the given action, or else by Close (again
' while it stays open, as one closed while it still loads does).
Friend Class ScreenAnswers
    Implements IDisposable
    Private ReadOnly _timer As New Timer() With {.Interval = 20}
    Public ReadOnly Shown As New List(Of Form)

    Public Sub New(Optional ByVal other As Action(Of Form) = Nothing)
        AddHandler _timer.Tick, Sub()
                                    For Each window As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If Not window.Modal OrElse Not window.Visible Then Continue For
                                        Dim first As Boolean = Not Shown.Contains(window)
                                        If first Then Shown.Add(window)
                                        If TypeOf window Is App.Dialogs2.ConfirmDialog Then
                                            If first Then CType(window, App.Dialogs2.ConfirmDialog).CommandLink1.PerformClick()
                                        ElseIf other Is Nothing Then
                                            window.Close()
                                        ElseIf first Then
                                            other(window)
                                        End If
                                    Next
                                End Sub
        _timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub
End Class
