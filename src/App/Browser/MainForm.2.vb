Imports System.Text.RegularExpressions
Imports Localization

Namespace App.Browser
Partial Friend Class MainForm
    Inherits Form

    ''' <summary>
    ''' Builds the filter string for a search key by choosing one of several resource-string
    ''' prefixes from the key's shape. The result is always prefix, key, a fixed separator,
    ''' _searchText and a fixed tail. The exception is an empty key, which drops the key and
    ''' separator. Traced cases: "12345678" takes the 49570 prefix, "ab" the 49610 prefix and "1ab"
    ''' the 49650 prefix. A key starting with "#" falls through to 49570. Both callers pass a
    ''' trimmed key, so the Len and Trim lengths match here.
    ''' </summary>
    Private Function NormalizeEntry(ByVal argKey As String) As String
        Dim tmp_Result As String
        Dim tmp_regP As Regex
        Dim tmp_IsEmpty As Boolean
        Dim tmp_IsMatch As Boolean
        Dim tmp_ValidPrefix As Boolean
        Dim tmp_OnlyOneP As Boolean
        Dim tmp_IsShort As Boolean

        ' The pattern comes from the resources and is compiled again on every call; a key it
        ' matches takes precedence over every shape test below.
        tmp_regP = New Regex(ResourceStrings.agff(49414))
        tmp_IsEmpty = (argKey = "")

        If tmp_IsEmpty Then
            tmp_Result = ResourceStrings.agff(49448) & CStr(_searchText) & ResourceStrings.agff(21040)
        Else
            tmp_IsMatch = tmp_regP.IsMatch(argKey)
            If tmp_IsMatch Then
                tmp_Result = ResourceStrings.agff(49490) & argKey & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
            Else
                ' Len counts the key as passed, while the character tests look at the first
                ' character after trimming; And and Or here evaluate every operand, with no
                ' short-circuit.
                tmp_ValidPrefix = Len(argKey) >= 8 And (Char.IsLower(CChar(Mid(Trim(argKey), 1, 1))) Or Char.IsUpper(CChar(Mid(Trim(argKey), 1, 1))) Or Char.IsDigit(CChar(Mid(Trim(argKey), 1, 1))))
                If tmp_ValidPrefix Then
                    tmp_Result = ResourceStrings.agff(49570) & argKey & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
                Else
                    ' True when the trimmed key both starts and ends with a letter; digits do not
                    ' count here, so "ab" qualifies but "ab12" does not.
                    tmp_OnlyOneP = (Char.IsLower(CChar(Mid(Trim(argKey), 1, 1))) Or Char.IsUpper(CChar(Mid(Trim(argKey), 1, 1)))) And _
                                   (Char.IsLower(CChar(Mid(Trim(argKey), Len(Trim(argKey)), 1))) Or Char.IsUpper(CChar(Mid(Trim(argKey), Len(Trim(argKey)), 1))))
                    If tmp_OnlyOneP Then
                        tmp_Result = ResourceStrings.agff(49610) & argKey & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
                    Else
                        ' Reached only for keys whose first character is not a
                        ' letter-and-last-letter pair, so this picks short keys starting with a
                        ' letter or digit.
                        tmp_IsShort = Len(argKey) < 8 And (Char.IsLower(CChar(Mid(Trim(argKey), 1, 1))) Or Char.IsUpper(CChar(Mid(Trim(argKey), 1, 1))) Or Char.IsDigit(CChar(Mid(Trim(argKey), 1, 1))))
                        If tmp_IsShort Then
                            tmp_Result = ResourceStrings.agff(49650) & argKey & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
                        Else
                            ' Only a key whose first trimmed character is neither letter nor digit
                            ' gets here; it shares the prefix used for long keys.
                            tmp_Result = ResourceStrings.agff(49570) & argKey & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
                        End If
                    End If
                End If
            End If
        End If
        NormalizeEntry = tmp_Result
    End Function

    ''' <summary>
    ''' PopulateTree builds a root at level 0 and four levels below it, so levels 1 to 4 cover every
    ''' node it creates. Selecting the root clears _searchText, while any other node narrows the
    ''' search to that node's key.
    ''' </summary>
    Private Sub OnTreeViewAfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim tmp_Level As Integer
        Dim tmp_InRange As Boolean

        tmp_Level = TreeView1.SelectedNode.Level

        tmp_InRange = (tmp_Level = 0)
        If tmp_InRange Then
            _searchText = ""
        Else
            tmp_InRange = (tmp_Level >= 1 AndAlso tmp_Level <= 4)
            If tmp_InRange Then
                _searchText = TreeView1.SelectedNode.Name
            End If
        End If

        ' Mode 1 normalizes the stored _dataKey rather than the textbox; the other modes use the
        ' textbox text untrimmed. With no button checked, _filterText keeps its previous value.
        If RadioButton1.Checked Then
            _filterText = NormalizeEntry(Trim(CStr(_dataKey)))
        ElseIf RadioButton2.Checked Then
            _filterText = ResourceStrings.agff(49490) & MyTextBox3.Text & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
        ElseIf RadioButton3.Checked Then
            _filterText = ResourceStrings.agff(49570) & MyTextBox3.Text & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
        ElseIf RadioButton4.Checked Then
            _filterText = ResourceStrings.agff(49610) & MyTextBox3.Text & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
        ElseIf RadioButton5.Checked Then
            _filterText = ResourceStrings.agff(49650) & MyTextBox3.Text & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
        End If

        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' While a query is still running, this selection starts no new run.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Fills the tree with a root and up to four nested levels, the first from one table and the
    ''' rest from a second table. Each child level is found by filtering on the parent key plus a
    ''' number equal to the key length plus 4, so key "0102" yields 8.
    ''' </summary>
    Private Sub PopulateTree(ByVal tree As TreeView)
        Dim treeNode1 As New TreeNode
        Dim treeNode2 As New TreeNode
        Dim treeNode3 As New TreeNode
        Dim treeNode4 As New TreeNode
        Dim treeNode5 As New TreeNode
        Dim tmp_GoodClass As New DataTable
        ' Three views over the same table keep each nesting level's filter separate; with one
        ' shared view, setting the inner filter would change the rows the outer loop is still
        ' walking.
        Dim tmp_Dv1 As New DataView
        Dim tmp_Dv2 As New DataView
        Dim tmp_Dv3 As New DataView
        Dim tmp_SubClass As New DataTable
        Dim y As Integer
        Dim u As Integer
        Dim z As Integer
        Dim w As Integer

        tree.Nodes.Clear()
        treeNode1 = tree.Nodes.Add("", ResourceStrings.agff(28356))

        tmp_GoodClass = CType(MapObjectValue(ResourceStrings.agff(28368)), DataTable)
        tmp_SubClass = CType(MapObjectValue(ResourceStrings.agff(28512)), DataTable)
        tmp_Dv1.Table = tmp_SubClass
        tmp_Dv2.Table = tmp_SubClass
        tmp_Dv3.Table = tmp_SubClass

        For y = 0 To tmp_GoodClass.Rows.Count - 1
            ' DoEvents on every row keeps the window painting during a long build, but it also
            ' lets other UI events run before the tree is complete.
            My.Application.DoEvents()
            treeNode2 = treeNode1.Nodes.Add(CStr(tmp_GoodClass.Rows(y)(0)), CStr(tmp_GoodClass.Rows(y)(1)))
            tmp_Dv1.RowFilter = CStr(ResourceStrings.agff(28654) & tmp_GoodClass.Rows(y)(0) & ResourceStrings.agff(28680) & (Len(tmp_GoodClass.Rows(y)(0).ToString()) + 4))

            For u = 0 To tmp_Dv1.Count - 1
                My.Application.DoEvents()
                treeNode3 = treeNode2.Nodes.Add(tmp_Dv1(u)(0).ToString(), tmp_Dv1(u)(1).ToString())
                tmp_Dv2.RowFilter = CStr(ResourceStrings.agff(28654) & tmp_Dv1(u)(0) & ResourceStrings.agff(28680) & (Len(tmp_Dv1(u)(0).ToString()) + 4))

                For z = 0 To tmp_Dv2.Count - 1
                    My.Application.DoEvents()
                    treeNode4 = treeNode3.Nodes.Add(tmp_Dv2(z)(0).ToString(), tmp_Dv2(z)(1).ToString())
                    tmp_Dv3.RowFilter = CStr(ResourceStrings.agff(28654) & tmp_Dv2(z)(0) & ResourceStrings.agff(28680) & (Len(tmp_Dv2(z)(0).ToString()) + 4))

                    For w = 0 To tmp_Dv3.Count - 1
                        My.Application.DoEvents()
                        treeNode5 = treeNode4.Nodes.Add(tmp_Dv3(w)(0).ToString(), tmp_Dv3(w)(1).ToString())
                    Next
                Next
            Next
        Next

        ' Any exception from expanding is ignored, leaving the tree collapsed.
        Try
            tree.Nodes(0).Expand()
            tree.Nodes(0).ExpandAll()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke from the worker; the fetched table arrives in the
    ''' sender position of the EventHandler call.
    ''' </summary>
    Private Sub OnDataSourceChanged(ByVal table As DataTable, ByVal e As System.EventArgs)
        DataGridView1.DataSource = table
    End Sub

    Private Sub OnWorkerDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Invoke blocks the worker until the grid is bound on the UI thread; only then is the
        ' second fetch made with the same filter text.
        Invoke(New EventHandler(AddressOf OnDataSourceChanged), New Object() {Global.Data.OleDbDataAccess.GetTableByFilter(_filterText), EventArgs.Empty})
        _viewState = Global.Data.Access.DatabaseHelper.FetchRecordWithDetails(_filterText)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends: it selects the first row, resizes rows, mirrors
    ''' column widths into the second grid and labels two of its headers.
    ''' </summary>
    Private Sub OnWorkerRunCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim tmp_HasRows As Boolean
        Dim i As Integer

        DataGridView1.Focus()
        tmp_HasRows = DataGridView1.RowCount > 0
        If tmp_HasRows Then
            DataGridView1.ClearSelection()
            DataGridView1.Rows(0).Cells(0).Selected = False
            DataGridView1.Rows(0).Selected = True
        End If
        ReindexRows()

        Try
            ' Widths are copied by column index; if the second grid has fewer columns, the
            ' exception stops the copy and the widths already set remain.
            For i = 0 To DataGridView1.Columns.Count - 1
                DataGridView2.Columns(i).Width = DataGridView1.Columns(i).Width
            Next
        Catch ex As Exception
        End Try

        ' If _viewState is Nothing or not that type, the cast fails and both headers stay
        ' unchanged.
        Try
            DataGridView2.Columns(8).HeaderText = CType(_viewState, dd.AppState).nzs.ToString()
            DataGridView2.Columns(10).HeaderText = CType(_viewState, dd.AppState).nzx.ToString()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MarkBusy(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTextBox3.GotFocus
        ' Paired with MarkIdle, this flag is True exactly while the search textbox has focus.
        _isBusy = True
    End Sub

    Private Sub OnKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox3.KeyPress
        Dim tmp_IsEnter As Boolean
        Dim tmp_Allowed As Boolean
        Dim tmp_Dialog As Global.Dialogs.TitleDragForm

        ' Only Enter acts; other keys pass through to the textbox.
        tmp_IsEnter = (e.KeyChar = ChrW(13))
        If tmp_IsEnter Then
            e.Handled = True
            ' When this check fails, a dialog is shown and the handler returns before _filterText
            ' changes or a query starts.
            tmp_Allowed = ExecuteKkOperation(ResourceStrings.agff(4424), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not tmp_Allowed Then
                tmp_Dialog = New Global.Dialogs.TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
                tmp_Dialog.ShowDialog()
                Return
            End If

            If RadioButton1.Checked Then
                ' Mode 5 here uses the 49732 prefix, while the tree-selection handler uses 49650
                ' for the same button.
                _filterText = NormalizeEntry(Trim(MyTextBox3.Text))
            ElseIf RadioButton2.Checked Then
                _filterText = ResourceStrings.agff(49490) & MyTextBox3.Text & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
            ElseIf RadioButton3.Checked Then
                _filterText = ResourceStrings.agff(49570) & MyTextBox3.Text & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
            ElseIf RadioButton4.Checked Then
                _filterText = ResourceStrings.agff(49610) & MyTextBox3.Text & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
            ElseIf RadioButton5.Checked Then
                _filterText = ResourceStrings.agff(49732) & MyTextBox3.Text & ResourceStrings.agff(49530) & CStr(_searchText) & ResourceStrings.agff(21040)
            End If

            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            If Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        End If
    End Sub

    Private Sub MarkIdle(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTextBox3.LostFocus
        _isBusy = False
    End Sub

    ''' <summary>
    ''' Refreshes the bound source through a late-bound call on one of its properties, then sizes
    ''' the last row to fill the grid's leftover height. Example: height 300, header 25, row 30 and
    ''' 5 rows gives 25 + 4×30 = 145, which is within 300, so the last row gets 300 − 25 − 120 − 2 =
    ''' 153. With 11 rows, 25 + 300 = 325 overflows, and the last row shrinks to 10.
    ''' </summary>
    Private Sub ReindexRows()
        Dim tmp_HeaderHeight As Integer
        Dim tmp_RowHeight As Integer
        Dim tmp_LastIndex As Integer
        Dim tmp_IsSingle As Boolean
        Dim tmp_Overflow As Boolean

        tmp_HeaderHeight = DataGridView1.ColumnHeadersHeight
        tmp_RowHeight = DataGridView1.RowTemplate.Height
        ' The row count is read after this call, so the sizing below reflects whatever the call
        ' did to the source.
        CallByName(CallByName(DataGridView1.DataSource, ResourceStrings.agff(25320), CallType.Get), ResourceStrings.agff(8066), CallType.Method, "")
        tmp_LastIndex = DataGridView1.RowCount - 1

        Try
            tmp_IsSingle = (tmp_LastIndex = 0)
            ' With one row, the product term is zero, so that row gets the full height minus the
            ' header and 2.
            If tmp_IsSingle Then
                DataGridView1.Rows(tmp_LastIndex).Height = DataGridView1.Height - tmp_HeaderHeight - (DataGridView1.RowCount - 1) * tmp_RowHeight - 2
                DataGridView1.Rows(tmp_LastIndex).ReadOnly = True
            Else
                ' Restores the former last row to normal height and editable, since an earlier run
                ' may have stretched it. With an empty grid the index is −2 and the exception is
                ' swallowed.
                DataGridView1.Rows(tmp_LastIndex - 1).ReadOnly = False
                DataGridView1.Rows(tmp_LastIndex - 1).Height = tmp_RowHeight
                tmp_Overflow = tmp_HeaderHeight + (DataGridView1.RowCount - 1) * tmp_RowHeight > DataGridView1.Height
                If tmp_Overflow Then
                    DataGridView1.Rows(tmp_LastIndex).Height = 10
                    ' The last row is read-only in every branch.
                    DataGridView1.Rows(tmp_LastIndex).ReadOnly = True
                Else
                    DataGridView1.Rows(tmp_LastIndex).Height = DataGridView1.Height - tmp_HeaderHeight - (DataGridView1.RowCount - 1) * tmp_RowHeight - 2
                    DataGridView1.Rows(tmp_LastIndex).ReadOnly = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
