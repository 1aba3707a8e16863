Imports AppCore

' App.Browser.MainForm (库存查询). Its category and goods queries are hidden: the category tree's
' table comes back unnamed, which stops Load, and a search binds no rows.
Public Class StockQueryTests
    Inherits StockScreens

    Private Shared Function OpenScreen(ByVal errors As List(Of Exception)) As App.Browser.MainForm
        SignIn()
        Dim screen As New App.Browser.MainForm()
        Run(Sub() screen.Show(), errors:=errors)
        Return screen
    End Function

    Private Shared Function Goods() As DataTable
        Dim table As New DataTable("goods")
        For i As Integer = 0 To 10
            table.Columns.Add(CStr(i), If(i = 8 Or i = 10, GetType(Double), GetType(String)))
        Next
        table.Rows.Add("A01", "衬衫", "白", "L", "春", "上衣", "件", "棉", 12.0, "6901", 59.5)
        Return table
    End Function

    <Fact>
    Public Sub LoadBuildsTheTotalsRowAndStopsAtTheHiddenCategoryTable()
        Dim errors As New List(Of Exception)
        Using screen As App.Browser.MainForm = OpenScreen(errors)
            Assert.IsType(Of DataException)(Assert.Single(errors))
            Assert.Equal(11, screen.DataGridView2.ColumnCount)
            Assert.Equal(1, screen.TreeView1.Nodes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EnterSearchesThroughTheHiddenGoodsQuery()
        Using screen As App.Browser.MainForm = OpenScreen(New List(Of Exception))
            screen.RadioButton5.Checked = True
            screen.MyTextBox3.Text = "A01"
            Run(Sub() Press(screen.MyTextBox3, ChrW(13)))
            Assert.Equal("A01", Field(screen, "_filterText"))
            Assert.False(screen.BackgroundWorker1.IsBusy)
            Assert.Equal(0, Assert.IsType(Of DataTable)(screen.DataGridView1.DataSource).Rows.Count)
            ' The totals query is hidden, so the typed text is the whole of it: one that gives two
            ' figures gives the totals record for the totals row (which the completion does not
            ' reach here: it stops first at the filler row's hidden member names).
            screen.MyTextBox3.Text = "SELECT 12, 59.5"
            Run(Sub() Press(screen.MyTextBox3, ChrW(13)))
            Dim totals As dd.AppState = DirectCast(Field(screen, "_viewState"), dd.AppState)
            Assert.Equal({12.0, 59.5}, {totals.nzs, totals.nzx})
        End Using
    End Sub

    <Fact>
    Public Sub ClickedRowGoesToTagPrinting()
        Using screen As App.Browser.MainForm = OpenScreen(New List(Of Exception))
            screen.DataGridView1.DataSource = Goods()
            screen.DataGridView1.CurrentCell = screen.DataGridView1(0, 0)
            Click(screen.DataGridView1)
            Dim row As dd.AppState = DirectCast(Field(screen, "_pendingRow"), dd.AppState)
            Assert.Equal({"A01", "衬衫", "白", "L", "6901"}, {row.nzh, row.nzi, row.nzl, row.nzm, row.nzt})
            Assert.Equal({12.0, 59.5}, {row.nzs, row.nzx})
            ' The tag form says first that it has no label layout (its own message).
            Assert.Contains(GetType(BarcodePrinting.BarcodePrintForm), Run(Sub() screen.TagPrintMenuItem.PerformClick()))
            Assert.Contains(GetType(BarcodePrinting.BarcodePrintForm), Run(Sub() screen.ToolStripButton3.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub ExportOfNoGoodsGivesTheExportersNotice()
        Using screen As App.Browser.MainForm = OpenScreen(New List(Of Exception))
            Assert.Equal({GetType(Dialogs.TitleDragForm)}, Run(Sub() screen.ToolStripButton2.PerformClick()))
        End Using
    End Sub
End Class
