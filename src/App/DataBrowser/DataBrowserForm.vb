' Runs a search window that queries records by a typed keyword, optionally narrowed to a category
' picked in a tree, and returns the chosen row's details. The search text and selected category
' are turned into a query string kept in cmdstring. BackgroundWorker1 runs that string and binds
' the resulting table to DataGridView1 through Invoke on the UI thread. When the work completes,
' the grid is laid out so its last row fills the leftover height. Enter on the grid or a
' double-click copies the current row into a Startup.StartupState, stores the detail read for it
' in AppCore.Settings2.Slot23, and closes the form.
Imports Localization

Namespace App.DataBrowser
Partial Class DataBrowserForm
    ''' <summary>
    ''' Initial keyword passed to the constructor; used only on Load to seed the text box and the
    ''' first query.
    ''' </summary>
    Dim searchText As String
    ''' <summary>
    ''' Query text shared between UI handlers, which write it, and DoWork, which reads it on the
    ''' worker thread when it runs.
    ''' </summary>
    Dim cmdstring As String
    ''' <summary>
    ''' Key of the selected tree node, appended to every query; Nothing until a node is picked,
    ''' which VB concatenation treats as empty text.
    ''' </summary>
    Dim classId As String
    ''' <summary>
    ''' True while MyTextBox3 has focus, so the form-level Enter handler leaves Enter to the text
    ''' box's own search.
    ''' </summary>
    Dim isEditing As Boolean

    Public Sub New(ByVal text As String)
        InitializeComponent()
        searchText = text
    End Sub

    Private Sub BaseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets BaseForm_KeyDown see Escape and Enter before the focused control does.
        Me.HiddenBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MyTextBox3.Focus()
        Me.MyTextBox3.Text = searchText
        ' The first query is built before the tree exists, so classId is still Nothing and the
        ' search covers all categories.
        cmdstring = BuildQuery(searchText.Trim())
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
        ' The tree is built after the worker starts. Its DoEvents calls let the worker's Invoke of
        ' BindTable run during the build, so results can appear before the tree is finished.
        Call LoadTree(Me.TreeView1)
    End Sub

    Private Function EscapeSql(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Picks one of four query prefixes by the keyword's shape. Each branch appends the escaped
    ''' keyword, a fixed middle piece, classId and a fixed tail. An empty keyword takes a form with
    ''' no keyword at all, which also keeps Mid from reading a missing first character.
    ''' </summary>
    Private Function BuildQuery(ByVal keyword As String) As String
        Dim sql As String
        Dim rgx As System.Text.RegularExpressions.Regex
        ' The pattern comes from the resources; a match overrides every length and character test
        ' below.
        rgx = New System.Text.RegularExpressions.Regex(ResourceStrings.agff(49414))
        If keyword = "" Then
            sql = ResourceStrings.agff(71006) & classId & ResourceStrings.agff(21040)
        ElseIf rgx.IsMatch(keyword) Then
            sql = ResourceStrings.agff(49490) & EscapeSql(keyword) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
        ElseIf Len(keyword) >= 8 And (Char.IsLower(CChar(Mid(keyword.Trim(), 1, 1))) Or Char.IsUpper(CChar(Mid(keyword.Trim(), 1, 1))) Or Char.IsDigit(CChar(Mid(keyword.Trim(), 1, 1)))) Then
            sql = ResourceStrings.agff(49570) & EscapeSql(keyword) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
        ElseIf (Char.IsLower(CChar(Mid(keyword.Trim(), 1, 1))) Or Char.IsUpper(CChar(Mid(keyword.Trim(), 1, 1)))) And (Char.IsLower(CChar(Mid(keyword.Trim(), Len(keyword.Trim()), 1))) Or Char.IsUpper(CChar(Mid(keyword.Trim(), Len(keyword.Trim()), 1)))) Then
            sql = ResourceStrings.agff(49610) & EscapeSql(keyword) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
        ElseIf Len(keyword) < 8 And (Char.IsLower(CChar(Mid(keyword.Trim(), 1, 1))) Or Char.IsUpper(CChar(Mid(keyword.Trim(), 1, 1))) Or Char.IsDigit(CChar(Mid(keyword.Trim(), 1, 1)))) Then
            sql = ResourceStrings.agff(49732) & EscapeSql(keyword) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
        Else
            sql = ResourceStrings.agff(49570) & EscapeSql(keyword) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
        End If
        Return sql
    End Function

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim level As Integer
        ' LoadTree gives the root level 0 and its descendants levels 1 to 4, so every node the
        ' tree holds sets classId.
        level = Me.TreeView1.SelectedNode.Level
        If level = 0 Then
            ' Selecting the root clears the category filter.
            classId = ""
        ElseIf level >= 1 AndAlso level <= 4 Then
            classId = Me.TreeView1.SelectedNode.Name
        End If
        ' RadioButton1 lets BuildQuery choose the form; RadioButton2 to RadioButton5 force one
        ' prefix each and pass the text untrimmed. With none checked, cmdstring keeps its previous
        ' value.
        If Me.RadioButton1.Checked Then
            cmdstring = BuildQuery(Me.MyTextBox3.ReadText().Trim())
        ElseIf Me.RadioButton2.Checked Then
            cmdstring = ResourceStrings.agff(49490) & EscapeSql(Me.MyTextBox3.ReadText()) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
        ElseIf Me.RadioButton3.Checked Then
            cmdstring = ResourceStrings.agff(49570) & EscapeSql(Me.MyTextBox3.ReadText()) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
        ElseIf Me.RadioButton4.Checked Then
            cmdstring = ResourceStrings.agff(49610) & EscapeSql(Me.MyTextBox3.ReadText()) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
        ElseIf Me.RadioButton5.Checked Then
            cmdstring = ResourceStrings.agff(49732) & EscapeSql(Me.MyTextBox3.ReadText()) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
        End If
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        ' While a run is in progress, no new run starts. The new cmdstring is used only if the
        ' running DoWork hasn't read it yet, or by a later run.
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the category tree from two tables: top-level rows become level-1 nodes. Three
    ''' DataViews over the full table then supply children for each of the three deeper levels.
    ''' </summary>
    Private Sub LoadTree(ByVal tv As System.Windows.Forms.TreeView)
        Dim rootNode, node1, node2, node3 As System.Windows.Forms.TreeNode
        Dim topTable As DataTable
        Dim view1 As New DataView
        Dim view2 As New DataView
        Dim view3 As New DataView
        Dim allTable As DataTable
        Dim i, j, k, m As Integer
        tv.Nodes.Clear()
        rootNode = tv.Nodes.Add("", ResourceStrings.agff(28356))
        topTable = CType(DataAccess2.DataAccessHelper.LoadTable(ResourceStrings.agff(28368)), DataTable)
        allTable = CType(DataAccess2.DataAccessHelper.LoadTable(ResourceStrings.agff(28512)), DataTable)
        view1.Table = allTable
        view2.Table = allTable
        view3.Table = allTable
        For i = 0 To topTable.Rows.Count - 1
            My.Application.DoEvents()
            node1 = rootNode.Nodes.Add(CStr(topTable.Rows(i)(0)), CStr(topTable.Rows(i)(1)))
            ' The child filter joins the parent key with the key length plus 4. For a key "0102",
            ' the number appended is 8.
            view1.RowFilter = ResourceStrings.agff(28654) & topTable.Rows(i)(0) & ResourceStrings.agff(28680) & topTable.Rows(i)(0).ToString().Length + 4
            For j = 0 To view1.Count - 1
                My.Application.DoEvents()
                node2 = node1.Nodes.Add(view1(j)(0).ToString(), view1(j)(1).ToString())
                view2.RowFilter = ResourceStrings.agff(28654) & view1(j)(0) & ResourceStrings.agff(28680) & view1(j)(0).ToString().Length + 4
                For k = 0 To view2.Count - 1
                    My.Application.DoEvents()
                    node3 = node2.Nodes.Add(view2(k)(0).ToString(), view2(k)(1).ToString())
                    view3.RowFilter = ResourceStrings.agff(28654) & view2(k)(0) & ResourceStrings.agff(28680) & view2(k)(0).ToString().Length + 4
                    For m = 0 To view3.Count - 1
                        ' DoEvents on every node keeps the window responsive and lets pending
                        ' Invoke calls run during a long build.
                        My.Application.DoEvents()
                        node3.Nodes.Add(view3(m)(0).ToString(), view3(m)(1).ToString())
                    Next
                Next
            Next
        Next
        ' Expansion failures are ignored so a completed tree still shows.
        Try
            tv.Nodes(0).Expand()
            tv.Nodes(0).ExpandAll()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shaped like EventHandler so Invoke can call it. DoWork passes the table as the sender and
    ''' EventArgs.Empty.
    ''' </summary>
    Private Sub BindTable(ByVal table As DataTable, ByVal e As System.EventArgs)
        Me.DataGridView1.DataSource = table
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The query runs on the worker thread, but the grid is bound through Invoke because
        ' controls belong to the UI thread. The worker blocks until the binding finishes. A query
        ' exception ends DoWork and reaches RunWorkerCompleted as e.Error.
        Me.Invoke(New EventHandler(AddressOf BindTable), New Object() {Global.Data.OleDbDataAccess.GetTableByFilter(cmdstring), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' On a failed query the grid is emptied rather than left showing the previous results.
        If e.Error IsNot Nothing Then
            Me.DataGridView1.DataSource = Nothing
            Exit Sub
        End If
        Me.DataGridView1.Focus()
        ' Selects the whole first row instead of its first cell, so Enter right away acts on the
        ' top result.
        If Me.DataGridView1.RowCount > 0 Then
            Me.DataGridView1.ClearSelection()
            Me.DataGridView1.Rows(0).Cells(0).Selected = False
            Me.DataGridView1.Rows(0).Selected = True
        End If
        ' Layout runs after binding, so it sees the final row count.
        Call AdjustRows()
    End Sub

    Private Sub BaseForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form without storing any result.
            Me.Close()
        End If
        Try
            ' Enter typed in MyTextBox3 is skipped here, because isEditing is true, and runs a
            ' search in MyTextBox3_KeyPress instead.
            If e.KeyCode = Keys.Return And Not isEditing Then
                e.Handled = True
                Dim i As Long = -1
                i = Me.DataGridView1.CurrentCell.RowIndex
                Dim record As New Startup.StartupState
                ' The query must return at least nine columns in this order. A missing column or
                ' no current cell raises an exception that is swallowed, and the window stays
                ' open. A null value in any of these cells reads as empty text.
                record.Subtitle = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(0).Value)
                record.Title = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(1).Value)
                record.Summary = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(2).Value)
                record.Prefix = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(3).Value)
                record.Separator = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(4).Value)
                record.Header = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(5).Value)
                record.Caption = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(6).Value)
                record.Tooltip = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(7).Value)
                record.Hint = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(8).Value)
                ' A row whose first cell is empty, such as the filler last row, doesn't close the
                ' form.
                If record.Subtitle <> "" Then
                    AppCore.Settings2.Slot23 = Global.Data.OleDbDataAccess.ReadRecordDetail(record)
                    Me.Close()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Dim record As Startup.StartupState
        Try
            Dim i As Long = -1
            ' Same copy as the Enter handler. A double-click where there is no current cell raises
            ' an exception that is swallowed, so nothing happens.
            i = Me.DataGridView1.CurrentCell.RowIndex
            record = New Startup.StartupState
            record.Subtitle = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(0).Value)
            record.Title = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(1).Value)
            record.Summary = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(2).Value)
            record.Prefix = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(3).Value)
            record.Separator = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(4).Value)
            record.Header = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(5).Value)
            record.Caption = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(6).Value)
            record.Tooltip = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(7).Value)
            record.Hint = Convert.ToString(Me.DataGridView1.Rows(CInt(i)).Cells(8).Value)
            If record.Subtitle <> "" Then
                AppCore.Settings2.Slot23 = Global.Data.OleDbDataAccess.ReadRecordDetail(record)
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MyTextBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTextBox3.GotFocus
        ' Paired with LostFocus to tell the form-level Enter handler whether the search box owns
        ' the key.
        isEditing = True
    End Sub

    Private Sub MyTextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox3.KeyPress
        ' ChrW(13) is the Enter character; the query is rebuilt with the same radio-button rules
        ' as a tree selection.
        If e.KeyChar = ChrW(13) Then
            If Me.RadioButton1.Checked Then
                cmdstring = BuildQuery(Me.MyTextBox3.ReadText().Trim())
            ElseIf Me.RadioButton2.Checked Then
                cmdstring = ResourceStrings.agff(49490) & EscapeSql(Me.MyTextBox3.ReadText()) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
            ElseIf Me.RadioButton3.Checked Then
                cmdstring = ResourceStrings.agff(49570) & EscapeSql(Me.MyTextBox3.ReadText()) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
            ElseIf Me.RadioButton4.Checked Then
                cmdstring = ResourceStrings.agff(49610) & EscapeSql(Me.MyTextBox3.ReadText()) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
            ElseIf Me.RadioButton5.Checked Then
                cmdstring = ResourceStrings.agff(49732) & EscapeSql(Me.MyTextBox3.ReadText()) & ResourceStrings.agff(71048) & classId & ResourceStrings.agff(21040)
            End If
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            If Not Me.BackgroundWorker1.IsBusy Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
            ' Marks the key handled so the text box takes no further action on it.
            e.Handled = True
        End If
    End Sub

    Private Sub MyTextBox3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTextBox3.LostFocus
        isEditing = False
    End Sub

    ''' <summary>
    ''' Disables column sorting and stretches the last row to fill the space below the others, then
    ''' makes it read-only. It relies on RowCount after binding.
    ''' </summary>
    Private Sub AdjustRows()
        Dim headerHeight, rowHeight, lastIndex, i As Integer
        headerHeight = Me.DataGridView1.ColumnHeadersHeight
        rowHeight = Me.DataGridView1.RowTemplate.Height
        ' Late-bound call: a method named by one resource string is called, with an empty string,
        ' on a property of the bound data source named by another.
        CallByName(CallByName(Me.DataGridView1.DataSource, ResourceStrings.agff(25320), CallType.Get), ResourceStrings.agff(8066), CallType.Method, "")
        lastIndex = Me.DataGridView1.RowCount - 1
        Try
            For i = 0 To Me.DataGridView1.Columns.Count - 1
                ' Sorting would move the filler row away from the bottom, so every column is fixed
                ' in place.
                Me.DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try
        Try
            ' With one row, that row alone fills the grid. For Height 300 and header 25, it gets
            ' 300 - 25 - 0 - 2 = 273.
            If lastIndex = 0 Then
                Me.DataGridView1.Rows(lastIndex).Height = Me.DataGridView1.Height - headerHeight - (Me.DataGridView1.RowCount - 1) * rowHeight - 2
                Me.DataGridView1.Rows(lastIndex).ReadOnly = True
            Else
                ' The row before the last is reset to normal height and made editable, in case an
                ' earlier layout had made it the filler.
                Me.DataGridView1.Rows(lastIndex - 1).ReadOnly = False
                Me.DataGridView1.Rows(lastIndex - 1).Height = rowHeight
                ' When the rows already overflow the grid, the filler shrinks to 10 pixels.
                If headerHeight + (Me.DataGridView1.RowCount - 1) * rowHeight > Me.DataGridView1.Height Then
                    Me.DataGridView1.Rows(lastIndex).Height = 10
                    Me.DataGridView1.Rows(lastIndex).ReadOnly = True
                Else
                    ' Otherwise the filler takes the remainder. With Height 300, header 25, 5 rows
                    ' of 22, it gets 300 - 25 - 4*22 - 2 = 185. An empty grid gives index -1,
                    ' whose exception is caught, so nothing is resized.
                    Me.DataGridView1.Rows(lastIndex).Height = Me.DataGridView1.Height - headerHeight - (Me.DataGridView1.RowCount - 1) * rowHeight - 2
                    Me.DataGridView1.Rows(lastIndex).ReadOnly = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim lastRow, i, rowNo As Integer
        ' Numbers every row header from 1, except the last row. With 4 rows, headers read 1, 2, 3.
        lastRow = Me.DataGridView1.Rows.Count - 2
        For i = 0 To lastRow
            rowNo = i + 1
            Me.DataGridView1.Rows(i).HeaderCell.Value = rowNo.ToString()
        Next
    End Sub

    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim lastRow, i, rowNo As Integer
        ' Same renumbering as RowsAdded, so numbers stay consecutive after removal.
        lastRow = Me.DataGridView1.Rows.Count - 2
        For i = 0 To lastRow
            rowNo = i + 1
            Me.DataGridView1.Rows(i).HeaderCell.Value = rowNo.ToString()
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Keeps the filler row from being selected. With no selected row, SelectedRows(0)
            ' throws and the exception is ignored.
            If Me.DataGridView1.SelectedRows(0).Index = Me.DataGridView1.Rows.Count - 1 Then
                Me.DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class

End Namespace
