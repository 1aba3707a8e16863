' Shows a searchable list of records, filtered by a category tree, and hands the chosen record
' back to the application. Load and each Enter in the search box or tree selection rewrite the
' shared querySql field, then start BackgroundWorker1. Its DoWork runs the query and binds the
' grid back on the UI thread, and RunWorkerCompleted selects the first row and appends a blank
' filler row. The worker is started only when it is idle, so a request made while it runs only
' updates querySql and is not re-run. Enter outside the search box, or a double-click, turns the
' current grid row into a dd.AppState, resolves it through FetchFullRecord into
' AppCore.Settings2.Slot24 and closes the form.
Imports System.Text.RegularExpressions

Namespace RecordBrowser
    Friend Class RecordBrowserForm

        ''' <summary>
        ''' Holds the constructor text as Object; Load converts it back with CStr to fill the search
        ''' box and build the first query.
        ''' </summary>
        Private initialText As Object
        ''' <summary>
        ''' SQL text that DoWork runs; it is always written on the UI thread before RunWorkerAsync
        ''' is called.
        ''' </summary>
        Private querySql As Object
        ''' <summary>
        ''' Stays Nothing until a tree node is selected; EscapeSqlText turns Nothing into "", so the
        ''' category condition becomes a bare '%%' pattern.
        ''' </summary>
        Private categoryFilter As Object
        ''' <summary>
        ''' Kept current by the search box focus handlers so the form-level Enter handler can leave
        ''' Enter to the search box's own KeyPress handler.
        ''' </summary>
        Private searchBoxFocused As Boolean

        Public Sub New(ByVal text As String)
            InitializeComponent()
            Me.initialText = text
        End Sub

        Private Sub RecordBrowserForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.HiddenBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            ' KeyPreview lets RecordBrowserForm_KeyDown see Escape and Enter even while a child
            ' control has focus.
            Me.KeyPreview = True
            Me.MyTextBox3.Focus()
            Me.MyTextBox3.Text = Me.initialText
            ' categoryFilter is still Nothing here, so the first query is limited only by the
            ' text.
            Me.querySql = Me.BuildQuery(CStr(Me.initialText).Trim())
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            '只在第一次加载
            If Me.BackgroundWorker1.IsBusy <> True Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
            ' The tree is built after the worker starts, on the UI thread; its DoEvents calls let
            ' the bound results appear while nodes are still being added.
            Me.LoadTree(Me.TreeView1)
        End Sub

        ''' <summary>
        ''' Returns "" for Nothing, otherwise doubles each backslash and each single quote, so
        ''' O'Hara becomes O''Hara and a\b becomes a\\b before being placed inside a quoted LIKE
        ''' pattern.
        ''' </summary>
        Private Shared Function EscapeSqlText(ByVal value As Object) As String
            If value Is Nothing Then
                Return ""
            End If
            Return CStr(value).Replace("\", "\\").Replace("'", "''")
        End Function

        ''' <summary>
        ''' 查询数据
        ''' </summary>
        ''' <param name="searchText"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function BuildQuery(ByVal searchText As String) As String
            ' Picks which column to search from the shape of the text; branch order matters
            ' because the first match wins. Examples: "" filters by category only; any CJK
            ' character searches a.jpm; "abcdefgh" (8 chars, leading letter) searches urf; "abc"
            ' (under 8, letter at both ends) searches ufe; "12ab" fails the letter test on its
            ' leading digit and falls to urf. Every query joins on madf and returns at most 300
            ' rows, newest thh first.
            Dim sql As String
            Dim chineseRegex As New Regex("[\u4e00-\u9faf]+")

            '判断类型 
            Dim isEmpty As Boolean = searchText = ""
            ' The empty case is tested first so every later branch can read a first character with
            ' Mid.
            If isEmpty = True Then
                sql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            ElseIf chineseRegex.IsMatch(searchText) = True Then   '如果是汉字 
                sql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(a.jpm) like '%" & EscapeSqlText(searchText) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            ElseIf Len(searchText) >= 8 And (Char.IsLower(CChar(Mid(searchText.Trim(), 1, 1))) Or Char.IsUpper(CChar(Mid(searchText.Trim(), 1, 1))) Or Char.IsDigit(CChar(Mid(searchText.Trim(), 1, 1)))) Then
                sql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(urf) like '%" & EscapeSqlText(searchText) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            ElseIf (Char.IsLower(CChar(Mid(searchText.Trim(), 1, 1))) Or Char.IsUpper(CChar(Mid(searchText.Trim(), 1, 1)))) And (Char.IsLower(CChar(Mid(searchText.Trim(), Len(searchText.Trim()), 1))) Or Char.IsUpper(CChar(Mid(searchText.Trim(), Len(searchText.Trim()), 1)))) Then
                sql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(ufe) like '%" & EscapeSqlText(searchText) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            ElseIf Len(searchText) < 8 And (Char.IsLower(CChar(Mid(searchText.Trim(), 1, 1))) Or Char.IsUpper(CChar(Mid(searchText.Trim(), 1, 1))) Or Char.IsDigit(CChar(Mid(searchText.Trim(), 1, 1)))) Then
                sql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(urf) like '%" & EscapeSqlText(searchText) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            Else
                sql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(urf) like '%" & EscapeSqlText(searchText) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            End If
            Return sql '执行查询
        End Function

        Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
            Dim level As Integer
            ' Root is level 0, a category is level 1 and record codes are levels 2 to 4; a deeper
            ' level would keep the previous filter, but LoadTree builds no deeper.
            level = Me.TreeView1.SelectedNode.Level
            If level = 0 Then
                Me.categoryFilter = ""
            ElseIf level >= 1 AndAlso level <= 4 Then
                ' The node Name is the code LoadTree used as the node key, and it is matched
                ' anywhere inside uxv.
                Me.categoryFilter = Me.TreeView1.SelectedNode.Name
            End If
            ' Button 1 detects the column automatically from trimmed text; buttons 2 to 5 force a
            ' column and use the text untrimmed. If no button is checked, querySql is left as it
            ' was and the previous query runs again.
            If Me.RadioButton1.Checked = True Then
                Me.querySql = Me.BuildQuery(Me.MyTextBox3.ReadText().Trim())
            ElseIf Me.RadioButton2.Checked = True Then
                Me.querySql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(a.jpm) like '%" & EscapeSqlText(Me.MyTextBox3.ReadText()) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            ElseIf Me.RadioButton3.Checked = True Then
                Me.querySql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(urf) like '%" & EscapeSqlText(Me.MyTextBox3.ReadText()) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            ElseIf Me.RadioButton4.Checked = True Then
                Me.querySql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(ufe) like '%" & EscapeSqlText(Me.MyTextBox3.ReadText()) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            ElseIf Me.RadioButton5.Checked = True Then
                Me.querySql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(urf) like '%" & EscapeSqlText(Me.MyTextBox3.ReadText()) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            End If
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            If Me.BackgroundWorker1.IsBusy <> True Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
        End Sub

        ''' <summary>
        ''' 树加载
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub LoadTree(ByVal tree As System.Windows.Forms.TreeView)
            ' Builds a root, one node per ujh24 row, then up to three levels of nay0a codes
            ' beneath each.
            Dim rootNode As New System.Windows.Forms.TreeNode
            Dim firstNode As New System.Windows.Forms.TreeNode
            Dim secondNode As New System.Windows.Forms.TreeNode
            Dim thirdNode As New System.Windows.Forms.TreeNode
            Dim fourthNode As New System.Windows.Forms.TreeNode
            Dim categories As New DataTable
            Dim firstView As New DataView
            Dim secondView As New DataView
            Dim thirdView As New DataView
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim m As Integer
            tree.Nodes.Clear()
            rootNode = tree.Nodes.Add("", "root")
            categories = DataAccess2.DataAccessHelper.LoadTable("Select thh,jpm From ujh24")
            Dim items As New DataTable
            ' Only the newest 300 codes are loaded, so the tree can hold only codes from that set.
            items = DataAccess2.DataAccessHelper.LoadTable("SELECT a.thh AS a0, a.jpm AS a1 FROM nay0a a ORDER BY a.thh desc limit 300")
            ' All three views share one table, and each RowFilter is reset for every parent, so a
            ' view's rows are valid only inside the loop that set it.
            firstView.Table = items
            secondView.Table = items
            thirdView.Table = items
            For i = 0 To categories.Rows.Count - 1
                ' DoEvents keeps the window responsive during the nested loops and also lets
                ' queued UI events, such as the worker's grid binding, run mid-build.
                My.Application.DoEvents()
                '添加第一级结点
                firstNode = rootNode.Nodes.Add(categories.Rows(i)(0), categories.Rows(i)(1))
                ' A child is any code that starts with the parent code and is exactly 4 characters
                ' longer; for parent "0102" this matches "01020003" but neither "010200" nor
                ' "010200031".
                firstView.RowFilter = "a0 like '" & categories.Rows(i)(0) & "%' and len(a0) = " & (categories.Rows(i)(0).ToString().Length + 4)
                For j = 0 To firstView.Count - 1
                    My.Application.DoEvents()
                    '添加第二级结点
                    secondNode = firstNode.Nodes.Add(firstView(j)(0).ToString(), firstView(j)(1).ToString())
                    secondView.RowFilter = "a0 like '" & firstView(j)(0) & "%' and len(a0) = " & (firstView(j)(0).ToString().Length + 4)
                    For k = 0 To secondView.Count - 1
                        My.Application.DoEvents()
                        thirdNode = secondNode.Nodes.Add(secondView(k)(0).ToString(), secondView(k)(1).ToString())
                        thirdView.RowFilter = "a0 like '" & secondView(k)(0) & "%' and len(a0) = " & (secondView(k)(0).ToString().Length + 4)
                        For m = 0 To thirdView.Count - 1
                            My.Application.DoEvents()
                            fourthNode = thirdNode.Nodes.Add(thirdView(m)(0).ToString(), thirdView(m)(1).ToString())
                        Next
                    Next
                Next
            Next
            Try
                tree.Nodes(0).Expand()
                tree.Nodes(0).ExpandAll()
            Catch ex As Exception
            End Try
        End Sub

        '绑定
        Private Sub BindGrid(ByVal table As DataTable, ByVal e As System.EventArgs)
            Me.DataGridView1.DataSource = table
        End Sub

        Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            ' LoadTable runs on the worker thread while the argument array is built; Invoke then
            ' blocks until the grid is bound on the UI thread, which owns DataGridView1.
            Me.Invoke(New System.EventHandler(AddressOf Me.BindGrid), New Object() {DataAccess2.DataAccessHelper.LoadTable(Me.querySql), EventArgs.Empty})
        End Sub

        ''' <summary>
        ''' Runs on the UI thread after binding; it clears any earlier selection and selects the
        ''' first result row before the filler row is added.
        ''' </summary>
        Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            Dim hasRows As Boolean
            Me.DataGridView1.Focus()
            hasRows = Me.DataGridView1.RowCount > 0
            '对结果数量进行判断
            If (hasRows) = True Then
                Me.DataGridView1.ClearSelection()
                '清理之前数据的选择
                Me.DataGridView1.Rows(0).Cells(0).Selected = False
                Me.DataGridView1.Rows(0).Selected = True
            End If
            Me.AdjustFillerRow()
        End Sub

        ''' <summary>
        ''' Appends one blank row to the bound DataTable and sizes it so the grid looks filled. With
        ''' grid height 400, header 25, row height 22 and 5 results, 25+5*22=135 fits, so the filler
        ''' gets 400-25-110-2=263 pixels; with 20 results 25+440=465 overflows and the filler
        ''' shrinks to 10. It is read-only, and with no results it is the only row and fills the
        ''' space below the header.
        ''' </summary>
        Private Sub AdjustFillerRow()
            Dim headerHeight As Integer
            Dim rowHeight As Integer
            Dim lastIndex As Integer
            Dim i As Integer
            Dim overflow As Boolean
            headerHeight = Me.DataGridView1.ColumnHeadersHeight
            rowHeight = Me.DataGridView1.RowTemplate.Height
            ' DataSource is used late-bound as a DataTable; the new row has "" in its first
            ' column, which the open handlers later use to reject it.
            Me.DataGridView1.DataSource.Rows.Add("")
            lastIndex = Me.DataGridView1.RowCount - 1
            Try
                For i = 0 To Me.DataGridView1.Columns.Count - 1
                    ' Sorting is turned off so the filler row cannot be moved away from the
                    ' bottom.
                    Me.DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            Catch ex As Exception
            End Try
            Try
                Dim isOnlyRow As Boolean = lastIndex = 0
                If isOnlyRow Then
                    Me.DataGridView1.Rows(lastIndex).Height = Me.DataGridView1.Height - headerHeight - (Me.DataGridView1.RowCount - 1) * rowHeight - 2
                    Me.DataGridView1.Rows(lastIndex).ReadOnly = True
                Else
                    ' Restores the row just above the filler, the last result, to normal height
                    ' and editability.
                    Me.DataGridView1.Rows(lastIndex - 1).ReadOnly = False
                    Me.DataGridView1.Rows(lastIndex - 1).Height = rowHeight
                    overflow = headerHeight + (Me.DataGridView1.RowCount - 1) * rowHeight > Me.DataGridView1.Height
                    If overflow Then
                        Me.DataGridView1.Rows(lastIndex).Height = 10
                        Me.DataGridView1.Rows(lastIndex).ReadOnly = True
                    Else
                        Me.DataGridView1.Rows(lastIndex).Height = Me.DataGridView1.Height - headerHeight - (Me.DataGridView1.RowCount - 1) * rowHeight - 2
                        Me.DataGridView1.Rows(lastIndex).ReadOnly = True
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
            Dim i As Integer
            ' Numbers every row header from 1 except the last, so the filler row stays unnumbered;
            ' the whole grid is renumbered on each add.
            For i = 0 To Me.DataGridView1.Rows.Count - 2
                Me.DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
            Next
        End Sub

        Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
            Dim i As Integer
            ' Same renumbering after removal so the numbers stay consecutive.
            For i = 0 To Me.DataGridView1.Rows.Count - 2
                Me.DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
            Next
        End Sub

        Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
            Try
                ' Selecting the filler row clears the selection instead; with nothing selected,
                ' SelectedRows(0) throws and the Try leaves things as they are.
                If Me.DataGridView1.SelectedRows(0).Index = Me.DataGridView1.Rows.Count - 1 Then
                    Me.DataGridView1.ClearSelection()
                End If
            Catch ex As Exception
            End Try
        End Sub

#Region "键盘鼠标操作"
        '键盘操作
        Private Sub RecordBrowserForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
            If e.KeyCode = Keys.Escape Then '退出窗体
                Me.Close()
            End If
            Try
                '回车进行查看详细
                If e.KeyCode = Keys.Enter And Not Me.searchBoxFocused Then
                    e.Handled = True
                    Dim rowIndex As Long = -1 '写入行号
                    ' This reads the six cells of the current row that the query returns.
                    rowIndex = Me.DataGridView1.CurrentCell.RowIndex
                    Dim record As New dd.AppState
                    ' Cells 0 to 5 follow the query's column order: thh, a.jpm, a.thi, b.jpm,
                    ' a.urf, a.ufe.
                    record.nzh = Convert.ToString(Me.DataGridView1.Rows(rowIndex).Cells(0).Value)
                    record.nzi = Convert.ToString(Me.DataGridView1.Rows(rowIndex).Cells(1).Value)
                    record.nzl = Convert.ToString(Me.DataGridView1.Rows(rowIndex).Cells(2).Value)
                    record.nzm = Convert.ToString(Me.DataGridView1.Rows(rowIndex).Cells(3).Value)
                    record.nzo = Convert.ToString(Me.DataGridView1.Rows(rowIndex).Cells(4).Value)
                    record.nzp = Convert.ToString(Me.DataGridView1.Rows(rowIndex).Cells(5).Value)
                    '如果数据包有数据 
                    If record.nzh <> "" Then
                        ' The full record is stored in AppCore.Settings2.Slot24 before the form
                        ' closes.
                        AppCore.Settings2.Slot24 = Global.Data.Access.DatabaseHelper.FetchFullRecord(record)
                        Me.Close()
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        '鼠标操作
        Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
            Try
                Dim rowIndex As Long = -1 '写入行号
                ' Uses CurrentCell rather than the mouse position, so the row opened is the one
                ' the click made current.
                rowIndex = Me.DataGridView1.CurrentCell.RowIndex
                '实例化
                Dim record As New dd.AppState
                record.nzh = Convert.ToString(Me.DataGridView1.Rows(rowIndex).Cells(0).Value)
                record.nzi = Convert.ToString(Me.DataGridView1.Rows(rowIndex).Cells(1).Value)
                record.nzl = Convert.ToString(Me.DataGridView1.Rows(rowIndex).Cells(2).Value)
                record.nzm = Convert.ToString(Me.DataGridView1.Rows(rowIndex).Cells(3).Value)
                record.nzo = Convert.ToString(Me.DataGridView1.Rows(rowIndex).Cells(4).Value)
                record.nzp = Convert.ToString(Me.DataGridView1.Rows(rowIndex).Cells(5).Value)
                '如果数据包有数据 
                If record.nzh <> "" Then
                    AppCore.Settings2.Slot24 = Global.Data.Access.DatabaseHelper.FetchFullRecord(record)
                    Me.Close()
                End If
            Catch ex As Exception
            End Try
        End Sub

        '搜索框回车事件
        Private Sub MyTextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox3.KeyPress
            ' Only Enter triggers a search; other characters reach the textbox as typed.
            If e.KeyChar <> ControlChars.Cr Then
                Return
            End If
            ' Rebuilds the query the same way as TreeView1_AfterSelect, keeping the current
            ' categoryFilter.
            If Me.RadioButton1.Checked = True Then
                Me.querySql = Me.BuildQuery(Me.MyTextBox3.ReadText().Trim())
            ElseIf Me.RadioButton2.Checked = True Then
                Me.querySql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(a.jpm) like '%" & EscapeSqlText(Me.MyTextBox3.ReadText()) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            ElseIf Me.RadioButton3.Checked = True Then
                Me.querySql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(urf) like '%" & EscapeSqlText(Me.MyTextBox3.ReadText()) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            ElseIf Me.RadioButton4.Checked = True Then
                Me.querySql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(ufe) like '%" & EscapeSqlText(Me.MyTextBox3.ReadText()) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            ElseIf Me.RadioButton5.Checked = True Then
                Me.querySql = "select thh, a.jpm, a.thi, b.jpm, a.urf, a.ufe from nay0a a, ujh24 b where trim(urf) like '%" & EscapeSqlText(Me.MyTextBox3.ReadText()) & "%' and trim(uxv) like '%" & EscapeSqlText(Me.categoryFilter) & "%' and a.madf = b.madf order by a.thh desc limit 300"
            End If
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            If Me.BackgroundWorker1.IsBusy <> True Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
            ' Marks the carriage return handled so the textbox does not process it as input.
            e.Handled = True
        End Sub
#End Region

        Private Sub MyTextBox3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextBox3.GotFocus
            ' Read by RecordBrowserForm_KeyDown to decide whether Enter opens a record.
            Me.searchBoxFocused = True
        End Sub

        Private Sub MyTextBox3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextBox3.LostFocus
            Me.searchBoxFocused = False
        End Sub
    End Class
End Namespace
