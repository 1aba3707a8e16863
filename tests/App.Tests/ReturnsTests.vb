Imports System.Reflection
Imports AppCore

' Purchase returns (TagPrinting2.MainForm) and its batch picker (go.ReportForm), behind the login:
' the operator in Settings2.Slot09, the local database on a SQLite file in Slot12, and the screen
' hosted in a tab host as the main window's ShowFormInHost does. Their SQL is hidden, so a job
' that needs the database runs to that call and stops there.
Public Class ReturnsTests
    Implements IDisposable

    Private ReadOnly _window As New Form With {.Size = New Size(1000, 700)}
    Private ReadOnly _screen As New TagPrinting2.MainForm()
    Private ReadOnly _answered As New List(Of String)
    Private ReadOnly _errors As New List(Of Exception)
    Private ReadOnly _onError As Threading.ThreadExceptionEventHandler = Sub(s, e) _errors.Add(e.Exception)

    Public Sub New()
        Settings2.Slot09 = New bi.AppSettings() With {.gwf = "店员甲"}
        UseDatabase()
        AddHandler Application.ThreadException, _onError
        Dim host As New i.TabControlHost With {.Dock = DockStyle.Fill}
        _window.Controls.Add(host)
        _window.Show()
        host.AddPage(_screen)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _window.Dispose()
        RemoveHandler Application.ThreadException, _onError
    End Sub

    ' Starts a job as the user does and answers each modal window it opens with what answer
    ' gives for it (OK when none), noting the window's type, also for settle milliseconds after
    ' (a window's own workers may still open one). Returns the exception the job stopped on.
    Private Function Run(ByVal job As Action, Optional ByVal answer As Func(Of Form, DialogResult) = Nothing, Optional ByVal settle As Integer = 0) As Exception
        Dim done As New HashSet(Of Form)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If done.Contains(open) OrElse Not open.IsHandleCreated Then Continue For
                                           ' A worker's message box runs on the worker's thread: it is
                                           ' only answered there, never read from here.
                                           Dim result As DialogResult = DialogResult.OK
                                           If Not open.InvokeRequired Then
                                               If Not open.Modal OrElse Not open.Visible Then Continue For
                                               If answer IsNot Nothing Then result = answer(open)
                                           End If
                                           If result = DialogResult.None Then Continue For
                                           done.Add(open)
                                           _answered.Add(open.GetType().Name)
                                           open.BeginInvoke(Sub() open.DialogResult = result)
                                       Next
                                   End Sub
            timer.Start()
            Dim stopped As Exception = Nothing
            Try
                job()
            Catch ex As Exception
                stopped = ex
            End Try
            Dim until As Date = Now.AddMilliseconds(settle)
            Do While Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Return stopped
        End Using
    End Function

    Private Shared Sub Raise(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    Private Shared Sub Click(ByVal target As Control)
        Raise(target, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    ' The grid as "clear" leaves it, with a line for each code (the n-th from 0 returns n + 1
    ' pieces, stored negative) as an opened batch's worker hands them to LoadRecords (21 columns
    ' in the gateway's order).
    Private Sub LoadLines(ParamArray codes As String())
        Assert.Null(Run(Sub() _screen.ToolStripButton5.PerformClick()))
        Dim table As New DataTable()
        For column As Integer = 0 To 20
            table.Columns.Add("c" & column, If(column = 0, GetType(Date), GetType(Object)))
        Next
        For n As Integer = 0 To codes.Length - 1
            table.Rows.Add(#5/1/2024#, "TH001", "供货商甲", "", "", codes(n), "T恤", "上衣", "夏", "牌甲", "红", "L", 30.0, -1.0 - n, "备注", 1.0, 59.0, -59.0 - 59 * n, -30.0 - 30 * n, "", "店员甲")
        Next
        GetType(TagPrinting2.MainForm).GetMethod("LoadRecords", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(_screen, New Object() {table, EventArgs.Empty})
    End Sub

    Private Shared Sub StoppedAt(ByVal method As String, ByVal ex As Exception)
        Assert.NotNull(ex)
        Assert.Contains(method, ex.ToString())
    End Sub

    <Fact>
    Public Sub OpeningShowsTodayThenStopsAtTheNewBatchNumber()
        Assert.Equal(Format(_screen.DateTimePicker1.Value, ""), _screen.MyLineTextBox4.Text)
        StoppedAt("ReportRepository.GenerateUniqueCode", _errors.Single())
        Assert.Equal(0, _screen.DataGridView1.ColumnCount)
        Assert.Equal(11, _screen.ToolStrip1.Items.Count)
        Assert.Equal(Color.MediumAquamarine, _screen.CrystalButton3.BaseColor)
    End Sub

    <Fact>
    Public Sub ClearRebuildsTheColumnsAndTheLastRowOnlyWhenConfirmed()
        Assert.Null(Run(Sub() _screen.ToolStripButton5.PerformClick(), Function(f) DialogResult.No))
        Assert.Equal(0, _screen.DataGridView1.ColumnCount)
        Assert.Null(Run(Sub() _screen.ToolStripButton5.PerformClick()))
        Assert.Equal({"ConfirmDialog", "ConfirmDialog"}, _answered)
        Assert.Equal(15, _screen.DataGridView1.ColumnCount)
        Assert.Equal(1, _screen.DataGridView1.RowCount)
        Assert.True(_screen.DataGridView1.Rows(0).ReadOnly)
    End Sub

    <Fact>
    Public Sub AddLineChecksTheEntryThenLooksUpTheCategory()
        Assert.Null(Run(Sub() _screen.ToolStripButton5.PerformClick()))
        _screen.MyTextBox1.Text = "T恤"
        Assert.Null(Run(Sub() Click(_screen.CrystalButton1)))
        Assert.Equal("TitleDragForm", _answered.Last())
        _screen.MyTextBox2.Text = "A001"
        StoppedAt("DataAccessHelper.ReadRecord", Run(Sub() _screen.MyComboBox9.Text = "上衣"))
        _screen.MyTextBox15.Text = "0"
        Assert.Null(Run(Sub() Click(_screen.CrystalButton1)))
        Assert.Equal({"ConfirmDialog", "TitleDragForm", "TitleDragForm"}, _answered)
        _screen.MyTextBox15.Text = "2"
        StoppedAt("HandleMouseAction", Run(Sub() Click(_screen.CrystalButton1)))
        Assert.Equal(1, _screen.DataGridView1.RowCount)
    End Sub

    <Fact>
    Public Sub PostSaveAndDeleteReadTheBatchHeaderFirst()
        Assert.Null(Run(Sub() _screen.ToolStripButton5.PerformClick()))
        Assert.Null(Run(Sub() Click(_screen.CrystalButton3)))
        Assert.Equal("TitleDragForm", _answered.Last())
        LoadLines("A001")
        Assert.Equal(2, _screen.DataGridView1.RowCount)
        Assert.Equal("A001", _screen.DataGridView1.Rows(0).Cells(0).Value)
        StoppedAt("ReportRepository.ReadRecord", Run(Sub() Click(_screen.CrystalButton3)))
        StoppedAt("BuildReportRows", Run(Sub() _screen.ToolStripButton4.PerformClick()))
        StoppedAt("HandleRecalculate", Run(Sub() _screen.ToolStripButton3.PerformClick()))
        Assert.Equal("ConfirmDialog", _answered.Last())
    End Sub

    <Fact>
    Public Sub MenuDeleteRemovesTheCurrentLineButNeverTheLastRow()
        LoadLines("A001", "A002", "A003")
        Dim grid As DataGridView = _screen.DataGridView1
        grid.CurrentCell = grid.Rows(1).Cells(0)
        _screen.DeleteMenuItem.PerformClick()
        grid.CurrentCell = grid.Rows(2).Cells(0)
        _screen.DeleteMenuItem.PerformClick()
        Assert.Equal(3, grid.RowCount)
        Assert.Equal({"A001", "A003", "1", "2"}, {grid.Rows(0).Cells(0).Value, grid.Rows(1).Cells(0).Value, grid.Rows(0).HeaderCell.Value, grid.Rows(1).HeaderCell.Value})
        Assert.Equal({-1.0, -3.0}, {grid.Rows(0).Cells(10).Value, grid.Rows(1).Cells(10).Value})
    End Sub

    <Fact>
    Public Sub NewNumberAndResetAskForANewBatchNumber()
        StoppedAt("RefreshStatus", Run(Sub() _screen.ToolStripButton6.PerformClick()))
        StoppedAt("ReportRepository.GenerateUniqueCode", Run(Sub() _screen.ToolStripButton1.PerformClick()))
        Assert.Equal({"ConfirmDialog"}, _answered)
        Assert.Equal(15, _screen.DataGridView1.ColumnCount)
    End Sub

    <Fact>
    Public Sub EveryDocumentActionIsRefusedWithoutThePermission()
        Settings2.Slot09 = New bi.AppSettings() With {.gwf = "店员乙", .gwk = "商品资料", .gwi = "店员"}
        For Each job As Action In New Action() {Sub() Click(_screen.CrystalButton1), Sub() Click(_screen.CrystalButton3),
                                                Sub() _screen.ToolStripButton1.PerformClick(), Sub() _screen.ToolStripButton2.PerformClick(),
                                                Sub() _screen.ToolStripButton3.PerformClick(), Sub() _screen.ToolStripButton4.PerformClick(),
                                                Sub() _screen.ToolStripButton5.PerformClick(), Sub() _screen.ToolStripButton6.PerformClick()}
            Assert.Null(Run(job))
        Next
        Assert.Equal(Enumerable.Repeat("TitleDragForm", 8), _answered)
        Assert.Equal(0, _screen.DataGridView1.ColumnCount)
    End Sub

    ' The picker is not shown here: its worker reports the failed list query in a message box on
    ' the worker's thread, and Mono's forms on two threads at once crash now and then (run by hand
    ' under Xvfb: the box shows the failure, Escape closes the picker with no pick). With the read's
    ' SQL hidden, the picked number is the whole command, so a row holding a select stands for a
    ' stored batch.
    <Fact>
    Public Sub PickerHandsOnTheBatchReadForThePickedRow()
        Using picker As New go.ReportForm()
            Dim table As New DataTable("batches")
            table.Columns.Add("number")
            table.Rows.Add("SELECT 7, CURRENT_DATE, 3, 4, 5, 6, 7, 8, 9, 10")
            table.Rows.Add("")
            picker.DataGridView1.DataSource = table
            picker.CreateControl()
            Settings2.Destination = New Sessions.Session()
            picker.DataGridView1.CurrentCell = picker.DataGridView1.Rows(1).Cells(0)
            Raise(picker, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("", CType(Settings2.Destination, Sessions.Session).Prefix)
            picker.DataGridView1.CurrentCell = picker.DataGridView1.Rows(0).Cells(0)
            Raise(picker, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Dim picked As Sessions.Session = CType(Settings2.Destination, Sessions.Session)
            Assert.Equal({"3", "4", "9", "10"}, {picked.Prefix, picked.Suffix, picked.Description, picked.Note})
            Assert.Equal(Date.UtcNow.Date, picked.StartedAt)
        End Using
    End Sub

    <Fact>
    Public Sub BrowseFillsTheEntryFromThePickedItem()
        Dim item As New Startup.StartupState() With {.Title = "T恤", .Subtitle = "A001", .Summary = "A001-01", .Separator = "夏", .Prefix = "",
                                                     .Header = "", .Caption = "件", .Tooltip = "", .Hint = "", .Height = 3, .Depth = 20, .Offset = 59}
        Raise(_screen.MyTextBox3, "OnGotFocus", EventArgs.Empty)
        _screen.MyTextBox3.Text = "A001"
        Assert.Null(Run(Sub() Raise(_screen.MyTextBox3, "OnKeyPress", New KeyPressEventArgs(ChrW(13))),
                        Function(f)
                            If TypeOf f Is App.DataBrowser.DataBrowserForm Then Settings2.Slot23 = item
                            Return DialogResult.OK
                        End Function))
        Assert.Contains("DataBrowserForm", _answered)
        Assert.Equal({"T恤", "A001", "A001-01", "夏", "件", "3", "20", "59", ""},
                     {_screen.MyTextBox1.Text, _screen.MyTextBox2.Text, _screen.MyTextBox4.Text, _screen.MyComboBox3.Text, _screen.MyComboBox4.Text,
                      _screen.MyTextBox13.Text, _screen.MyTextBox14.Text, _screen.MyTextBox16.Text, _screen.MyTextBox3.Text})
    End Sub

    <Fact>
    Public Sub PrintTagPrintsTheClickedLine()
        LoadLines("A001")
        Assert.Null(Run(Sub() _screen.PrintTagMenuItem.PerformClick()))
        Assert.Equal({"ConfirmDialog"}, _answered)
        _screen.DataGridView1.CurrentCell = _screen.DataGridView1.Rows(0).Cells(0)
        Click(_screen.DataGridView1)
        Assert.Null(Run(Sub() _screen.PrintTagMenuItem.PerformClick()))
        Assert.Equal("BarcodePrintForm", _answered(1))
    End Sub

    <Fact>
    Public Sub CodeModesManualAutomaticAndJoined()
        Assert.True(_screen.MyTextBox4.ReadOnly)
        _screen.RadioButton3.PerformClick()
        Assert.False(_screen.MyTextBox4.ReadOnly)
        StoppedAt("DataAccess12.NextCode", Run(Sub() _screen.RadioButton1.PerformClick()))
        Assert.True(_screen.MyTextBox4.ReadOnly)
        StoppedAt("OleDbQueries.ReadPageRecord", Run(Sub() _screen.RadioButton2.PerformClick()))
    End Sub

    <Fact>
    Public Sub QuantityTakesTheProductOfTheTwoBoxesOnlyWhenZero()
        _screen.MyTextBox13.Text = "3"
        _screen.MyTextBox14.Text = "20"
        _screen.MyTextBox15.Text = "0"
        Raise(_screen.MyTextBox15, "OnEnter", EventArgs.Empty)
        Assert.Equal("60", _screen.MyTextBox15.Text)
        _screen.MyTextBox15.Text = "5"
        Raise(_screen.MyTextBox15, "OnEnter", EventArgs.Empty)
        Assert.Equal("5", _screen.MyTextBox15.Text)
    End Sub

    <Fact>
    Public Sub DateBoxFollowsThePicker()
        _screen.DateTimePicker1.Value = #5/1/2024#
        Assert.Equal(Format(#5/1/2024#, ""), _screen.MyLineTextBox4.Text)
        ' A click on the box opens the picker by keys (their text is hidden, so none are sent).
        Raise(_screen.MyLineTextBox4, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.Empty(_errors.Skip(1))
    End Sub

    <Fact>
    Public Sub CategoryEditorRebuildsTheTreeAfterwards()
        Assert.Equal(0, _screen.TreeViewComboBox1.TreeNodes.Count)
        ' The hidden category query fills no table, so the tree stops after its top node.
        StoppedAt("BuildTreeNodes", Run(Sub() Click(_screen.PngButton3), settle:=2000))
        Assert.Equal("MainForm", _answered(0))
        Assert.Equal(1, _screen.TreeViewComboBox1.TreeNodes.Count)
    End Sub
End Class
