Imports System.Reflection
Imports AppCore
Imports Mono.Data.Sqlite

' The stock and member screens, made as the main window makes them, behind the login: the operator in
' Settings2.Slot09 and the local database in Slot12.
Public MustInherit Class StockScreens
    Protected Shared Sub SignIn()
        Settings2.Slot09 = New bi.AppSettings With {.gwf = "店员甲", .gwi = "店员"}
        UseDatabase()
    End Sub

    ' Runs a job on the form's thread and answers each window it opens modally: OK to a message or
    ' question, reply (else close) to any other. Gives the windows' types in order; errors the
    ' thread reported (a failed Load) go to errors.
    Protected Shared Function Run(ByVal job As Action, Optional ByVal reply As Action(Of Form) = Nothing, Optional ByVal errors As List(Of Exception) = Nothing) As List(Of Type)
        Dim shown As New List(Of Type)
        Dim seen As New List(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        ' Only the top modal window is answered: one that opens a message while it loads is answered
        ' after that message.
        AddHandler timer.Tick, Sub()
                                   Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(open) open.Modal AndAlso open.Visible)
                                   If f Is Nothing OrElse seen.Contains(f) Then Return
                                   seen.Add(f)
                                   shown.Add(f.GetType())
                                   If TypeOf f Is App.Dialogs2.ConfirmDialog Then
                                       DirectCast(f, App.Dialogs2.ConfirmDialog).CommandLink1.PerformClick()
                                   ElseIf reply IsNot Nothing Then
                                       reply(f)
                                   Else
                                       f.Close()
                                   End If
                               End Sub
        Dim report As Threading.ThreadExceptionEventHandler = Sub(s, e) errors?.Add(e.Exception)
        AddHandler Application.ThreadException, report
        timer.Start()
        Try
            job()
            Pump()
        Finally
            timer.Dispose()
            RemoveHandler Application.ThreadException, report
        End Try
        Return shown
    End Function

    ' Lets the background loads and what they post to the form's thread finish.
    Protected Shared Sub Pump()
        Dim until As Date = Now.AddMilliseconds(400)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Protected Shared Sub Press(ByVal target As Control, ByVal key As Char)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {New KeyPressEventArgs(key)})
    End Sub

    Protected Shared Sub Click(ByVal target As Control)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    Protected Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function
End Class

' App.Forms3.MainForm (库存调整) and its document picker GridForms.ReportGridForm. The header, line and
' stock queries are hidden, so those jobs run to their query and stop with its error.
Public Class StockAdjustmentTests
    Inherits StockScreens

    Private Shared Function OpenScreen(ByVal errors As List(Of Exception)) As App.Forms3.MainForm
        SignIn()
        Dim screen As New App.Forms3.MainForm()
        Run(Sub() screen.Show(), errors:=errors)
        ' Clear (after its question) leaves the columns and the blank last row that Load would.
        Run(Sub() screen.ToolStripButton5.PerformClick())
        Return screen
    End Function

    Private Shared Sub Pick(ByVal screen As App.Forms3.MainForm, ByVal code As String)
        screen.MyTextBox3.Text = code
        Dim shown As List(Of Type) = Run(Sub() Press(screen.MyTextBox3, ChrW(13)), Sub(browser)
                                                                                      Settings2.Slot24 = New dd.AppState With {.nzh = code, .nzi = "衬衫", .nzl = "白", .nzm = "L", .nzv = "59.5", .nzt = "6901"}
                                                                                      browser.Close()
                                                                                  End Sub)
        Assert.Equal({GetType(RecordBrowser.RecordBrowserForm)}, shown)
    End Sub

    <Fact>
    Public Sub LoadRunsToTheHiddenDocumentNumberQuery()
        Dim errors As New List(Of Exception)
        Using screen As App.Forms3.MainForm = OpenScreen(errors)
            Assert.IsType(Of SqliteException)(Assert.Single(errors))
            Assert.Equal(Format(screen.DateTimePicker1.Value, ""), screen.MyLineTextBox4.Text)
            Assert.Equal(12, screen.DataGridView1.ColumnCount)
            Assert.Equal(1, screen.DataGridView1.RowCount)
            ' The blank last row, alone, fills the grid; the date box follows the picker.
            screen.Height += 40
            Assert.Equal(screen.DataGridView1.Height, screen.DataGridView1.Rows(0).Height)
            screen.DateTimePicker1.Value = #5/1/2024#
            Assert.Equal(Format(#5/1/2024#, ""), screen.MyLineTextBox4.Text)
            Click(screen.MyLineTextBox4)
            Assert.True(screen.DateTimePicker1.Focused)
        End Using
    End Sub

    <Fact>
    Public Sub PickedItemsBecomeNumberedLinesAndAPickAgainCountsOneMore()
        Using screen As App.Forms3.MainForm = OpenScreen(New List(Of Exception))
            Pick(screen, "A01")
            Pick(screen, "B02")
            Pick(screen, "A01")
            Dim grid As DataGridView = screen.DataGridView1
            Assert.Equal(3, grid.RowCount)
            Assert.Equal({"A01", "衬衫", "白", "L"}, {grid(0, 0).Value, grid(1, 0).Value, grid(2, 0).Value, grid(3, 0).Value})
            Assert.Equal({59.5, 2.0}, {grid(8, 0).Value, grid(9, 0).Value})
            Assert.Equal(1.0, grid(9, 1).Value)
            Assert.Equal({"1", "2"}, {grid.Rows(0).HeaderCell.Value, grid.Rows(1).HeaderCell.Value})
            Assert.Equal("", screen.MyTextBox3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MenuDeleteRemovesTheCurrentLineButNeverTheBlankRow()
        Using screen As App.Forms3.MainForm = OpenScreen(New List(Of Exception))
            Pick(screen, "A01")
            Pick(screen, "B02")
            Pick(screen, "C03")
            Dim grid As DataGridView = screen.DataGridView1
            grid.CurrentCell = grid(0, 1)
            screen.DeleteToolStripMenuItem.PerformClick()
            grid.CurrentCell = grid(0, 2)
            screen.DeleteToolStripMenuItem.PerformClick()
            Assert.Equal(3, grid.RowCount)
            Assert.Equal({"A01", "C03"}, {grid(0, 0).Value, grid(0, 1).Value})
            Assert.Equal({"1", "2"}, {grid.Rows(0).HeaderCell.Value, grid.Rows(1).HeaderCell.Value})
            Assert.Null(grid(0, 2).Value)
        End Using
    End Sub

    <Fact>
    Public Sub QuantityCellTakesDigitsOnly()
        Using screen As App.Forms3.MainForm = OpenScreen(New List(Of Exception))
            Pick(screen, "A01")
            screen.DataGridView1.CurrentCell = screen.DataGridView1(9, 0)
            Assert.True(screen.DataGridView1.BeginEdit(True))
            Dim editor As Control = screen.DataGridView1.EditingControl
            Dim letter As New KeyPressEventArgs("x"c)
            Dim digit As New KeyPressEventArgs("7"c)
            For Each key As KeyPressEventArgs In {letter, digit}
                GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(editor, New Object() {key})
            Next
            Assert.True(letter.Handled)
            Assert.False(digit.Handled)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAndPostRefuseADocumentWithoutLinesAndTheDocumentJobsRunToTheirHiddenQueries()
        Using screen As App.Forms3.MainForm = OpenScreen(New List(Of Exception))
            Assert.Equal({GetType(Dialogs.TitleDragForm)}, Run(Sub() screen.ToolStripButton4.PerformClick()))
            Assert.Equal({GetType(Dialogs.TitleDragForm)}, Run(Sub() screen.ToolStripButton7.PerformClick()))
            Pick(screen, "A01")
            screen.MyLineTextBox3.Text = "TZ001"
            Assert.Throws(Of SqliteException)(Sub() screen.ToolStripButton4.PerformClick())
            Assert.Throws(Of SqliteException)(Sub() Run(Sub() screen.ToolStripButton3.PerformClick()))
            Assert.Throws(Of SqliteException)(Sub() screen.ToolStripButton6.PerformClick())
            Assert.Equal(2, screen.DataGridView1.RowCount)
            ' New clears the lines before its number query.
            Assert.Throws(Of SqliteException)(Sub() Run(Sub() screen.ToolStripButton1.PerformClick()))
            Assert.Equal(1, screen.DataGridView1.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub OpenShowsTheDocumentPickerWhichLeavesTheScreenAsItWasWhenNothingIsPicked()
        Using screen As App.Forms3.MainForm = OpenScreen(New List(Of Exception))
            Pick(screen, "A01")
            Settings2.Slot22 = New db.FileRecord With {.Code = "TZ000"}
            Dim stayed, bound As Boolean
            Dim shown As List(Of Type) = Run(Sub() screen.ToolStripButton2.PerformClick(), Sub(picker)
                                                                                               Dim list As DataGridView = DirectCast(picker, GridForms.ReportGridForm).DataGridView1
                                                                                               ' Its list of the period's documents is bound (empty: its query is hidden).
                                                                                               WaitFor(DirectCast(picker, GridForms.ReportGridForm).BackgroundWorker1)
                                                                                               bound = TypeOf list.DataSource Is DataTable
                                                                                               Dim documents As New DataTable("documents")
                                                                                               documents.Columns.Add("单号")
                                                                                               documents.Rows.Add("TZ001")
                                                                                               list.DataSource = documents
                                                                                               list.CurrentCell = list(0, 0)
                                                                                               ' Enter reads the picked document through its hidden query, which fails, so the picker stays.
                                                                                               GetType(Form).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(picker, New Object() {New KeyEventArgs(Keys.Enter)})
                                                                                               stayed = picker.Visible
                                                                                               picker.Close()
                                                                                           End Sub)
            Assert.Equal({GetType(GridForms.ReportGridForm)}, shown)
            Assert.True(bound)
            Assert.True(stayed)
            Assert.Equal("", DirectCast(Settings2.Slot22, db.FileRecord).Code)
            Assert.Equal(2, screen.DataGridView1.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub AnOpenedDocumentReplacesTheLinesAndTheScreenIsUsableAgain()
        Using screen As App.Forms3.MainForm = OpenScreen(New List(Of Exception))
            Pick(screen, "A01")
            ' The picker hands on its pick as its hidden query would; the lines' query is hidden
            ' too, so the document comes in with no lines, and the screen is enabled again.
            Run(Sub() screen.ToolStripButton2.PerformClick(), Sub(picker)
                                                                  Settings2.Slot22 = New db.FileRecord With {.Code = "TZ001"}
                                                                  picker.Close()
                                                              End Sub)
            Assert.Equal("TZ001", screen.MyLineTextBox3.Text)
            Assert.Equal(1, screen.DataGridView1.RowCount)
            Assert.True(screen.Enabled)
        End Using
    End Sub
End Class
