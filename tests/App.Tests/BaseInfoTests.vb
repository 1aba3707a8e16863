Imports System.Reflection
Imports Mono.Data.Sqlite

' 基础信息维护 (ClientUi.MainForm) and its modules, opened as the main window opens them, behind the
' login: the operator record in Settings2.Slot09 (role "" is the administrator's while the hidden
' strings are empty) and the local database in Slot12 on a SQLite file of the shipped schema. The
' message boxes the screens show are answered OK and counted.
Public Class BaseInfoTests
    Implements IDisposable

    Private ReadOnly _dialogs As New List(Of String)
    Private ReadOnly _errors As New List(Of Exception)
    Private ReadOnly _timer As New Timer With {.Interval = 30}
    Private ReadOnly _window As ClientUi.MainForm

    Public Sub New()
        UseDatabase()
        AppCore.Settings2.Slot09 = New bi.AppSettings()
        AddHandler Application.ThreadException, AddressOf OnThreadException
        AddHandler _timer.Tick, AddressOf AnswerDialogs
        _timer.Start()
        _window = New ClientUi.MainForm("")
        _window.Show()
        Settle()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _window.Close()
        _timer.Dispose()
        RemoveHandler Application.ThreadException, AddressOf OnThreadException
    End Sub

    Private Sub OnThreadException(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        _errors.Add(e.Exception)
    End Sub

    ' The program's own boxes are answered OK; the list's MsgBox on the worker thread is closed.
    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf f Is App.Dialogs2.ConfirmDialog AndAlso f.Visible Then
                _dialogs.Add(f.GetType().Name)
                f.DialogResult = DialogResult.OK
            ElseIf f.GetType().Name.Contains("MessageBox") Then
                _dialogs.Add("MsgBox")
                f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
            End If
        Next
    End Sub

    Private Shared Sub Settle()
        For i As Integer = 1 To 30
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    Private Shared Sub MouseClick(ByVal target As Control)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ' The module that the window's button shows, after its Load.
    Private Function Open(ByVal button As App.Controls3.ImageButton) As Form
        MouseClick(button)
        Settle()
        Return _window.TabControl1.Controls.OfType(Of k.BillingData)().Single(Function(p) p.Visible).Form
    End Function

    Private Shared Function Bar(ByVal parent As Control) As ToolStrip
        For Each child As Control In parent.Controls
            Dim found As ToolStrip = If(TryCast(child, ToolStrip), Bar(child))
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ' The five-button toolbar of the modules: new, edit, delete, cancel, save.
    Private Shared Function Tool(ByVal form As Form, ByVal index As Integer) As ToolStripItem
        Return Bar(form).Items(index * 2)
    End Function

    <Fact>
    Public Sub EachButtonOpensItsModuleOnceAndShowsItAgain()
        Assert.IsType(Of ControlPanel.OptionsForm)(_window.FirstContent)
        Assert.Contains("MsgBox", _dialogs)
        Dim opened As New List(Of Type)
        For Each button As App.Controls3.ImageButton In {_window.PngButtonLableLong2, _window.PngButtonLableLong3, _window.PngButtonLableLong4, _window.PngButtonLableLong5, _window.PngButtonLableLong6, _window.PngButtonLableLong7, _window.PngButtonLableLong8, _window.PngButtonLableLong9, _window.PngButtonLableLong10}
            opened.Add(Open(button).GetType())
        Next
        Assert.Equal({GetType(Inventory.MainForm), GetType(DataEditor.RecordEditorForm), GetType(cq.MainForm), GetType(App.DataEntry.MainForm), GetType(ci.HeaderModel), GetType(Catalog.RecordBrowserForm), GetType(RecordEditor.RecordEditorForm), GetType(ce.IconModel), GetType(App.Grid.GridForm)}, opened)
        Assert.Same(_window.ListContent, Open(_window.PngButtonLableLong2))
        Assert.Equal(10, _window.TabControl1.Controls.Count)
        ' The code tree's names are blank literals: its load stops where it binds a nameless table.
        Assert.IsType(Of DataException)(Assert.Single(_errors))
    End Sub

    <Fact>
    Public Sub PagesAreAddedListedEditedAndDeleted()
        Dim pages As cq.MainForm = DirectCast(Open(_window.PngButtonLableLong4), cq.MainForm)
        Tool(pages, 0).PerformClick()
        pages.MyTextBox1.Text = "P01"
        pages.MyTextBox2.Text = "首页"
        pages.MyTextBox3.Text = "http://shop/1"
        Tool(pages, 4).PerformClick()
        Settle()
        Assert.Equal("P01", pages.DataGridView1.Rows(0).Cells(0).Value)
        Tool(pages, 0).PerformClick()
        pages.MyTextBox1.Text = "P01"
        Tool(pages, 4).PerformClick()
        Assert.Equal(1, App.Database2.PageRepository.LoadPageTable().Rows.Count)
        Tool(pages, 3).PerformClick()
        pages.DataGridView1.CurrentCell = pages.DataGridView1.Rows(0).Cells(1)
        MouseClick(pages.DataGridView1)
        Assert.Equal("http://shop/1", pages.MyTextBox3.Text)
        Tool(pages, 1).PerformClick()
        pages.MyTextBox1.Text = "P02"
        Tool(pages, 4).PerformClick()
        Assert.Equal("首页", App.Database2.PageRepository.ReadPageRecord("P02").Title)
        ' An edit that blanks the code is refused, as an add is, and the row keeps its code.
        Tool(pages, 1).PerformClick()
        pages.MyTextBox1.Text = ""
        Tool(pages, 4).PerformClick()
        Assert.True(App.Database2.PageRepository.HasPageRow("P02"))
        Tool(pages, 3).PerformClick()
        Tool(pages, 2).PerformClick()
        Assert.False(App.Database2.PageRepository.HasPageRow("P02"))
        Assert.Equal({"TitleDragForm", "TitleDragForm", "TitleDragForm", "TitleDragForm", "ConfirmDialog", "TitleDragForm"}, _dialogs.Where(Function(d) d <> "MsgBox"))
    End Sub

    <Fact>
    Public Sub OperatorEditRefusesUnequalPasswordsAndThenReachesTheHiddenUpdate()
        Dim options As ControlPanel.OptionsForm = DirectCast(_window.FirstContent, ControlPanel.OptionsForm)
        options.MyTextBox2.Text = "店员甲"
        options.ToolStripLabel2.PerformClick()
        Assert.True(options.MyTextBox1.ReadOnly And options.MyTextBox2.ReadOnly And Not options.MyTextBox4.ReadOnly)
        Assert.True(options.ToolStripButton3.Enabled And Not options.ToolStripLabel1.Enabled)
        options.MyTextBox4.Text = "111"
        options.MyTextBox5.Text = "112"
        options.ToolStripButton3.PerformClick()
        Assert.Equal("TitleDragForm", _dialogs.Last())
        options.MyTextBox5.Text = "111"
        Assert.Throws(Of SqliteException)(Sub() options.ToolStripButton3.PerformClick())
    End Sub

    <Fact>
    Public Sub AdministratorsAreNotDeletedAndANewOperatorStartsWithNoRights()
        Dim options As ControlPanel.OptionsForm = DirectCast(_window.FirstContent, ControlPanel.OptionsForm)
        options.MyTextBox2.Text = "店员乙"
        options.ToolStripButton2.PerformClick()
        Assert.Equal("TitleDragForm", _dialogs.Last())
        options.MyPanel2.Controls.OfType(Of CheckBox)().ToList().ForEach(Sub(box) box.Checked = True)
        ' The record's rights are split by a hidden member name, which fails once the boxes are cleared.
        Assert.Throws(Of InvalidCastException)(Sub() options.ToolStripLabel1.PerformClick())
        Assert.False(options.MyPanel2.Controls.OfType(Of CheckBox)().Any(Function(box) box.Checked))
        Assert.True(options.ToolStripButton3.Enabled And Not options.MyTextBox1.ReadOnly)
        options.MyTextBox1.Text = "02"
        options.MyTextBox2.Text = "店员乙"
        Dim before As Integer = _dialogs.Count
        options.ToolStripButton3.PerformClick()
        Assert.Equal("TitleDragForm", _dialogs.Skip(before).Single())
    End Sub

    <Fact>
    Public Sub AnOperatorWithoutTheRightIsRefusedEveryAction()
        AppCore.Settings2.Slot09 = New bi.AppSettings() With {.gwf = "店员甲", .gwi = "店员", .gwk = "收银"}
        Dim editor As Form = Open(_window.PngButtonLableLong3)
        For i As Integer = 0 To 2
            Tool(editor, i).PerformClick()
        Next
        Assert.Equal(3, _dialogs.Where(Function(d) d = "TitleDragForm").Count())
        Assert.False(Tool(editor, 4).Enabled)
    End Sub

    <Fact>
    Public Sub AccountEditKeepsTheNameItsUpdateIsKeyedOn()
        Dim accounts As App.Grid.GridForm = DirectCast(Open(_window.PngButtonLableLong10), App.Grid.GridForm)
        accounts.MyTextBox1.Text = "A1"
        Tool(accounts, 1).PerformClick()
        Assert.True(accounts.MyTextBox1.ReadOnly And Not accounts.MyTextBox2.ReadOnly)
    End Sub

    ' The two-field modules refuse a blank entry themselves; a filled one runs into their hidden SQL.
    <Theory>
    <InlineData(3)> <InlineData(5)> <InlineData(7)> <InlineData(8)> <InlineData(9)> <InlineData(10)>
    Public Sub BlankEntryIsRefusedAndAFilledOneReachesTheHiddenTable(ByVal number As Integer)
        Dim form As Form = Open(DirectCast(GetType(ClientUi.MainForm).GetField("_PngButtonLableLong" & number, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(_window), App.Controls3.ImageButton))
        Tool(form, 0).PerformClick()
        Tool(form, 4).PerformClick()
        Assert.Equal("TitleDragForm", _dialogs.Last())
        For Each name As String In {"_MyTextBox1", "_MyTextBox2"}
            Dim box As FieldInfo = form.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
            If box IsNot Nothing Then DirectCast(box.GetValue(form), TextBox).Text = "A1"
        Next
        Assert.Throws(Of SqliteException)(Sub() Tool(form, 4).PerformClick())
    End Sub

    <Fact>
    Public Sub CodeTreeNeedsANameAndACodeThenReachesItsHiddenLookup()
        Dim tree As Inventory.MainForm = DirectCast(Open(_window.PngButtonLableLong2), Inventory.MainForm)
        tree.TreeView1.SelectedNode = tree.TreeView1.Nodes(0)
        Tool(tree, 0).PerformClick()
        Tool(tree, 4).PerformClick()
        tree.Tmc.Text = "衬衫"
        Tool(tree, 4).PerformClick()
        Assert.Equal({"TitleDragForm", "TitleDragForm"}, _dialogs.Where(Function(d) d <> "MsgBox"))
        tree.Tbh.Text = "01"
        Assert.Throws(Of SqliteException)(Sub() Tool(tree, 4).PerformClick())
    End Sub
End Class
