Imports System.ComponentModel
Imports System.Reflection

' The parts of the program that no screen opens, each through what it is for.
Public Class PartsTests
    Private Shared Sub Settle()
        For i As Integer = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ' Runs a control's protected On<Event> as the window system would.
    Private Shared Sub Raise(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    ' Answers the first shown form that fits, while the code under test waits in its modal loop.
    Private Shared Sub AnswerWhenShown(ByVal fits As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim handler As EventHandler = Nothing
        handler = Sub()
                      Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Visible AndAlso fits(o))
                      If f IsNot Nothing Then
                          RemoveHandler Application.Idle, handler
                          act(f)
                      End If
                  End Sub
        AddHandler Application.Idle, handler
    End Sub

    Private Shared Function Hosted(ByVal part As Control) As Form
        Dim host As New Form With {.ClientSize = New Size(600, 400)}
        host.Controls.Add(part)
        host.Show()
        Settle()
        Return host
    End Function

    <Fact>
    Public Sub RichTextEditorFormatsTheSelectionFromItsToolbarAndMenu()
        Dim editor As New TextEditor.RichTextEditor With {.Dock = DockStyle.Fill}
        Dim changes As Integer
        AddHandler editor.ValueChanged, Sub() changes += 1
        Using Hosted(editor)
            Assert.False(editor.FindButton.Enabled)
            Assert.Equal(New Rectangle(0, editor.ToolStrip1.Height, 600, 400 - editor.ToolStrip1.Height), editor.RichTextBox1.Bounds)
            changes = 0
            editor.RichTextBox1.Text = "红色衬衫 蓝色衬衫"
            Assert.Equal(1, changes)
            Assert.True(editor.FindButton.Enabled)
            Assert.False(editor.FindNextButton.Enabled)
            editor.RichTextBox1.Select(0, 2)
            editor.BoldButton.PerformClick()
            Assert.True(editor.RichTextBox1.SelectionFont.Bold AndAlso editor.BoldButton.Checked)
            editor.BoldMenuItem.PerformClick()
            Assert.False(editor.RichTextBox1.SelectionFont.Bold OrElse editor.BoldButton.Checked)
            editor.CenterAlignMenuItem.PerformClick()
            Assert.Equal(HorizontalAlignment.Center, editor.RichTextBox1.SelectionAlignment)
            ' A typed size applies at once; one past the list's largest (72) is left alone.
            editor.FontSizeComboBox.Text = "20"
            Assert.Equal(20.0F, editor.RichTextBox1.SelectionFont.Size)
            editor.FontSizeComboBox.Text = "73"
            Assert.Equal(20.0F, editor.RichTextBox1.SelectionFont.Size)
        End Using
    End Sub

    <Fact>
    Public Sub RichTextEditorFindsThroughItsDialogAndTypesTheHostsText()
        Dim editor As New TextEditor.RichTextEditor With {.Dock = DockStyle.Fill}
        AddHandler editor.EditorKeyDown, Sub(sender, info) If info.KeyData = (Keys.Control Or Keys.K) Then info.Text = "OK"
        Using Hosted(editor)
            editor.RichTextBox1.Text = "红色衬衫 蓝色衬衫"
            editor.RichTextBox1.Select(0, 0)
            AnswerWhenShown(Function(f) TypeOf f Is Dialogs.FindReplaceDlg, Sub(f)
                                                                              CType(f, Dialogs.FindReplaceDlg).FindBox.Text = "衬衫"
                                                                              CType(f, Dialogs.FindReplaceDlg).OkButton.PerformClick()
                                                                          End Sub)
            editor.FindButton.PerformClick()
            Assert.Equal(2, editor.RichTextBox1.SelectionStart)
            Assert.True(editor.FindNextButton.Enabled)
            editor.FindNextMenuItem.PerformClick()
            Assert.Equal(7, editor.RichTextBox1.SelectionStart)
            ' Ctrl+K: the host's text takes the selection's place and the key goes no further.
            Dim key As New KeyEventArgs(Keys.Control Or Keys.K)
            Raise(editor.RichTextBox1, "OnKeyDown", key)
            Assert.Equal("红色衬衫 蓝色OK", editor.RichTextBox1.Text)
            Assert.True(key.SuppressKeyPress)
        End Using
    End Sub

    ' The pages come from the local database through its hidden SQL, so both loads end in the
    ' code's empty table.
    <Fact>
    Public Sub DashboardLoadsPagedOrWholeIntoTheGridAndShowsAnEmptyTableWhenItsSqlFails()
        UseDatabase()
        Dim grid As New App.Browser2.DashboardControl With {.Dock = DockStyle.Fill, .PagingEnabled = True, .TableName = "clkh"}
        Dim jobs As Integer
        AddHandler grid.CurrentJob, Sub() jobs += 1
        Using Hosted(grid)
            grid.SetConnection(CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection())
            grid.LoadRecords()
            Assert.True(grid.Panel5.Visible)
            For i As Integer = 1 To 100
                If jobs = 1 Then Exit For
                Settle()
            Next
            Assert.Equal(0, CType(grid.DataGridView1.DataSource, DataTable).Rows.Count)
            Assert.False(grid.Button1.Enabled OrElse grid.Button4.Enabled OrElse grid.Panel1.Enabled)
            Assert.True(grid.Timer1.Enabled)
            grid.ReloadView()
            Assert.True(grid.Panel1.Enabled)
            grid.PagingEnabled = False
            grid.DataGridView1.DataSource = Nothing
            grid.Label6.Enabled = False
            grid.LoadRecords()
            For i As Integer = 1 To 100
                If jobs = 2 Then Exit For
                Settle()
            Next
            Assert.Equal(0, CType(grid.DataGridView1.DataSource, DataTable).Rows.Count)
            Assert.EndsWith("0", grid.Label7.Text)
            Assert.True(grid.Label6.Enabled)
        End Using
    End Sub

    ' The server's address (scheme, host and page path) is a hidden string, so no port takes it.
    <Fact>
    Public Sub LocalBrowserGivesUpOnItsServerWhileItsAddressIsHidden()
        Using browser As New LocalServer.LocalBrowser()
            Assert.Throws(Of ApplicationException)(Sub() browser.ShowPage("<html>发票</html>", IO.Path.GetTempPath()))
            browser.ShowPage("<html>发票</html>", IO.Path.GetTempPath())
            Assert.Equal("about:blank", If(browser.Url Is Nothing, "about:blank", browser.Url.ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub CalendarCloseButtonAndLayoutFormDrawWhatTheyAreSetTo()
        Dim calendar As New CalendarControls.CalendarWidget With {.AccentColor = Color.Red, .Title = "会员"}
        Using bar As New Bitmap(223, 30), face As New Bitmap(223, 147)
            calendar.Panel1.DrawToBitmap(bar, New Rectangle(Point.Empty, bar.Size))
            calendar.Panel2.DrawToBitmap(face, New Rectangle(Point.Empty, face.Size))
            Assert.Equal(Color.Red.ToArgb(), bar.GetPixel(150, 15).ToArgb())
            Assert.Contains(Enumerable.Range(0, 147).SelectMany(Function(y) Enumerable.Range(0, 223).Select(Function(x) face.GetPixel(x, y))), Function(c) c.ToArgb() = Color.Black.ToArgb())
        End Using
        Assert.Equal("会员", calendar.Label1.Text)
        Dim close As New ColorControls.CloseButton With {.Size = New Size(21, 21), .ForeColor = Color.Black}
        Using bmp As New Bitmap(21, 21)
            close.DrawToBitmap(bmp, New Rectangle(0, 0, 21, 21))
            Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(10, 10).ToArgb())
            Assert.NotEqual(Color.Black.ToArgb(), bmp.GetPixel(10, 6).ToArgb())
            close.SetButtonStyle(ColorControls.CloseButton.ButtonStyle.DropDown)
            close.DrawToBitmap(bmp, New Rectangle(0, 0, 21, 21))
            Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(10, 6).ToArgb())
        End Using
        Using layout As New Designer.LayoutForm()
            Assert.Equal(FormBorderStyle.None, layout.FormBorderStyle)
            Assert.Equal("xFormBASE", layout.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HoverPanelAndImageToolbarAnswerTheMouseAndTheKeys()
        Dim normal As New Bitmap(1, 1), hover As New Bitmap(1, 1), disabled As New Bitmap(1, 1)
        Dim panel As New HoverControls.DraggableHoverPanel With {.NormalImage = normal, .HoverImage = hover, .DisabledImage = disabled, .LabelText = "销售管理"}
        Dim activated As Integer
        AddHandler panel.Activated, Sub() activated += 1
        Using Hosted(panel)
            Raise(panel, "OnMouseEnter", EventArgs.Empty)
            Assert.Same(hover, panel.BackgroundImage)
            Raise(panel.Label1, "OnMouseLeave", EventArgs.Empty)
            Assert.Same(normal, panel.BackgroundImage)
            panel.IsActive = True
            Raise(panel, "OnMouseEnter", EventArgs.Empty)
            Assert.Same(disabled, panel.BackgroundImage)
            Raise(panel.Label1, "OnClick", EventArgs.Empty)
            Assert.Equal(1, activated)
            Assert.Equal("销售管理", panel.Label1.Text)
        End Using
        Dim toolbar As New Editing.ImageToolbar()
        toolbar.WriteEditorText("搜索商品")
        Dim searched As String = Nothing
        AddHandler toolbar.Action, Sub() searched = toolbar.ReadEditorValue()
        Using Hosted(toolbar)
            Assert.Equal("", toolbar.ReadEditorValue())
            Raise(toolbar.MyTextBox1, "OnGotFocus", EventArgs.Empty)
            toolbar.MyTextBox1.Text = "衬衫"
            Dim enter As New KeyPressEventArgs(ChrW(13))
            Raise(toolbar.MyTextBox1, "OnKeyPress", enter)
            Assert.Equal("衬衫", searched)
            Assert.True(enter.Handled)
        End Using
    End Sub

    <Fact>
    Public Sub ToolStripBrushHasTwoBandsAndColoursFollowTheRenderMode()
        Using brush = ToolStripRendering.CreateGradientBrush(New Rectangle(0, 0, 1, 30), Color.White, Color.Black), bmp As New Bitmap(1, 30)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.FillRectangle(brush, 0, 0, 1, 30)
            End Using
            Dim shades As Integer() = Enumerable.Range(0, 30).Select(Function(y) CInt(bmp.GetPixel(0, y).R)).ToArray()
            Assert.True(shades(0) > 240)
            ' One hard edge splits the two bands; elsewhere the shade moves a little a row.
            Assert.Equal(1, Enumerable.Range(1, 29).Count(Function(y) Math.Abs(shades(y) - shades(y - 1)) > 40))
        End Using
        Dim table As New ToolStripRendering.ProfessionalColorTable()
        Assert.Equal(Color.Transparent, table.ResolveToolStripBackColor(ToolStripRenderMode.System, Color.Red))
        Assert.Equal(ProfessionalColors.ToolStripGradientEnd, table.ResolveToolStripBackColor(ToolStripRenderMode.Professional, Color.Red))
        Assert.Equal(Color.Red, table.ResolveToolStripBackColor(ToolStripRenderMode.ManagerRenderMode, Color.Red))
    End Sub

    <Fact>
    Public Sub MessageDialogShowsItsMessageAndAnswersOk()
        Dim shown As Size
        AnswerWhenShown(Function(f) f.Controls.OfType(Of Label)().Any(Function(l) l.Text = "库存不足"), Sub(f)
                                                                                                        shown = f.Size
                                                                                                        f.Controls.OfType(Of Button)().Single().PerformClick()
                                                                                                    End Sub)
        Assert.Equal(DialogResult.OK, App.Dialogs.MessageDialog.Show("库存不足"))
        Assert.True(shown.Width >= 300 AndAlso shown.Height >= 135)
    End Sub

    <Fact>
    Public Sub DataSourceAdapterSortsTableRowsListItemsAndUngroupedGridRows()
        Dim data As New DataSet()
        Dim goods As DataTable = data.Tables.Add("goods")
        goods.Columns.Add("code")
        goods.Columns.Add("name")
        goods.Rows.Add("1", "衬衫")
        goods.Rows.Add("2", "长裤")
        goods.Rows.Add("3", "外套")
        Dim rows As New DataBinding.DataSourceAdapter(data, "goods")
        Assert.Equal({"code", "name"}, rows._columnNames.Cast(Of String)())
        rows.Sort2(New DataRowSorting.DataRowComparer(0, ListSortDirection.Descending))
        Assert.Equal({"3", "2", "1"}, rows._rows.Cast(Of Collections.ValueCollection)().Select(Function(r) CStr(r(0))))
        Dim pairs As New List(Of Models.StringPair) From {New Models.StringPair("10", "a"), New Models.StringPair("9", "c"), New Models.StringPair("100", "b")}
        Dim items As New DataBinding.DataSourceAdapter(pairs, "")
        Assert.Equal({"First", "Second"}, items._columnNames.Cast(Of String)())
        ' Column 0 sorts as numbers, column 1 as text.
        items.Sort2(New Sorting2.SortComparer(0, ListSortDirection.Ascending))
        Assert.Equal({"9", "10", "100"}, items._rows.Cast(Of Collections.ValueCollection)().Select(Function(r) CStr(r(0))))
        items.Sort2(New Sorting2.SortComparer(1, ListSortDirection.Descending))
        Assert.Equal({"c", "b", "a"}, items._rows.Cast(Of Collections.ValueCollection)().Select(Function(r) CStr(r(1))))
        Dim grid As New ej.CellRenderInfo()
        grid.Columns.Add("size", "尺码")
        For Each size As String In {"M", "L", "S"}
            grid.Rows.Add(size)
        Next
        CType(grid.Rows(1), GridRowPainting.CellIconRow).Flagged = True
        Dim gridRows As New DataBinding.DataSourceAdapter(grid, "")
        gridRows.Sort2(New GridRowSorting.GridRowComparer(0, ListSortDirection.Ascending))
        ' The flagged group header and the new row are left out; GetValue is the grid row.
        Assert.Equal({"M", "S"}, gridRows._rows.Cast(Of Collections.ValueCollection)().Select(Function(r) CStr(r(0))))
        Assert.Same(grid.Rows(0), gridRows._rows.Cast(Of Collections.ValueCollection)().First().GetValue)
    End Sub

    <Fact>
    Public Sub GroupsShowTheirKeyAndOrderAndLetterGroupsKeepTheFirstLetter()
        Dim column As New DataGridViewTextBoxColumn With {.HeaderText = "尺码"}
        Dim group As New Sorting.对象 With {.Key = "XL"}
        Assert.Equal("XL,0↑", group.Text)
        group.Mode = 1
        group.Column = column
        Assert.Equal("尺码,XL=↓", group.Text)
        Assert.Equal(0, group.CompareTo("XL"))
        Dim letter As New LetterSorting.资源 With {.Key = "shirt", .Column = column}
        Assert.Equal("S", letter.Key)
        Assert.Equal("尺码,S=0↑", letter.Text)
        Assert.Equal(0, letter.CompareTo("sock"))
        Assert.True(letter.CompareTo("pants") > 0)
        Dim copy As LetterSorting.资源 = CType(letter.Clone(), LetterSorting.资源)
        Assert.Equal("S", copy.Key)
    End Sub

    ' Its server, database name and statements are hidden, so the connection has no string and the
    ' open, which the code leaves outside its Try, fails to the caller.
    <Fact>
    Public Sub SqlServerBackupAndRestoreFailAtTheOpenWhileTheirSettingsAreHidden()
        Assert.Throws(Of InvalidOperationException)(Function() DataAccess8.DatabaseHelper.ExecuteQuery(IO.Path.GetTempFileName()))
        Assert.Throws(Of InvalidOperationException)(Function() DataAccess8.DatabaseHelper.ExecuteProcedure(IO.Path.GetTempFileName()))
    End Sub

    <Fact>
    Public Sub ApiAccessResourceHoldsTheSampleReplyWithItsWarehouses()
        Dim reply As System.Xml.Linq.XElement = System.Xml.Linq.XElement.Parse(Global.My.Resources.apiaccess.apiaccess)
        Assert.Equal("yes", reply.Element("login").Value)
        Assert.Equal({"总仓", "3楼", "21楼", "韩国"}, reply.Elements("ysck").Select(Function(e) e.Attribute("name").Value))
    End Sub
End Class
