' Sets up the form when it loads: it fills two text boxes, rebuilds the grid's fifteen columns,
' reads the header and row-template heights, runs RefreshGrid, builds a tree of up to four levels
' under one root, and then starts the background worker if it is idle. The grid handlers renumber
' the row headers whenever rows are added or removed, and they clear the selection when it lands
' on the last row. The date picker's DropDown and CloseUp events set and clear _isPrinting. That
' flag decides whether a mouse-up on MyLineTextBox4 moves focus to the picker and sends keys.
' ValueChanged copies the formatted date back into that text box.
Imports Localization

Namespace TagPrinting2
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip

    ''' <summary>
    ''' Set once in HandleLoad from the column-header height, which is read after ConfigureColumns
    ''' has rebuilt the columns.
    ''' </summary>
    Private _headerHeight As Integer

    Private Sub HandleLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim notBusy As Boolean

        Call SetFormKeyPreview(Me, True)
        ' Uses the same formatting as HandleRefresh, so the text box matches the picker before any
        ' ValueChanged event fires.
        Call SetTextBoxText(GetMyLineTextBox4(Me), FormatValue(GetDateTimePickerValue(GetDateTimePicker1(Me)), ResourceStrings.GetString(50408)))
        Call SetTextBoxText(GetMyLineTextBox3(Me), LoadYtrValue())
        ' Columns are rebuilt before the heights are read and before RefreshGrid runs, so those
        ' steps see the final column set.
        Call ConfigureColumns()
        _headerHeight = GetGridColumnHeadersHeight(GetDataGridView1(Me))
        _savedColumnIndex = GetRowHeight(GetGridRowTemplate(GetDataGridView1(Me)))
        Call RefreshGrid()
        Call BuildTreeNodes()
        ' Both flags are set before the worker is started; a BackgroundWorker throws on
        ' ReportProgress or CancelAsync when the matching flag is off.
        Call SetBackgroundWorkerReportsProgress(GetHiddenRecordValue(Me), True)
        Call SetBackgroundWorkerSupportsCancellation(GetHiddenRecordValue(Me), True)
        ' Calling RunWorkerAsync on a busy BackgroundWorker throws, so the load returns early
        ' instead of starting it a second time.
        notBusy = Not GetBackgroundWorkerIsBusy(GetHiddenRecordValue(Me))
        If Not notBusy Then
            Exit Sub
        End If
        Call RunBackgroundWorker(GetHiddenRecordValue(Me))
    End Sub

    Private Sub BuildTreeNodes()
        Dim TopNode As New System.Windows.Forms.TreeNode
        Dim nod As New System.Windows.Forms.TreeNode
        Dim nod2 As New System.Windows.Forms.TreeNode
        Dim nod3 As New System.Windows.Forms.TreeNode
        Dim nod4 As New System.Windows.Forms.TreeNode

        Dim dt As New DataTable
        Dim dv1 As New DataView
        Dim dv2 As New DataView
        Dim dv3 As New DataView
        Dim dt2 As DataTable

        Dim i1 As Integer
        Dim j1 As Integer
        Dim k1 As Integer
        Dim l1 As Integer
        Dim n1 As Integer
        Dim m1 As Integer
        Dim m2 As Integer
        Dim m3 As Integer

        ' Clears the tree first, so every call rebuilds it from scratch under a single new root
        ' node.
        Call ClearTreeNodes(GetTagRecordData(GetTreeViewComboBox1(Me)))
        TopNode = AddTreeNode(GetTagRecordData(GetTreeViewComboBox1(Me)), "", ResourceStrings.GetString(28356))

        dt = ResolveLookupValue(ResourceStrings.GetString(28368))
        dt2 = New DataTable
        dt2 = ResolveLookupValue(ResourceStrings.GetString(28512))
        ' All three views share dt2, but each nesting level needs its own view: an inner loop
        ' changes its filter while the outer loop is still indexing its view, and a shared view
        ' would swap rows under the outer loop.
        Call SetDataViewTable(dv1, dt2)
        Call SetDataViewTable(dv2, dt2)
        Call SetDataViewTable(dv3, dt2)

        ' When dt is empty, n1 is -1, the loop does not run, and only the root node is left.
        n1 = GetDataRowCount(GetDataTableRows(dt)) - 1
        For i1 = 0 To n1
            ' Called before each node is added, at every level of the nesting.
            Call DoApplicationEvents(LoadAgkpValue())
            ' Column 0 of each row becomes the node key and column 1 the node text; the same
            ' layout is read from dt2 at the deeper levels.
            nod = AddTreeNode(GetTreeNodeNodes(TopNode), ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(dt), i1), 0)), ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(dt), i1), 1)))
            ' The filter is two resource strings joined with the parent key and the key's length
            ' plus 4. For example, a key "12" (length 2) ends the filter with 6. The same pattern
            ' is used for dv2 and dv3.
            Call SetDataViewRowFilter(dv1, ConvertToStringValue(ConcatenateValues(ConcatenateValues(ConcatenateValues(ResourceStrings.GetString(28654), GetDataRowItem(GetDataRowAt(GetDataTableRows(dt), i1), 0)), ResourceStrings.GetString(28680)), GetStringLength(GetDataRowItem(GetDataRowAt(GetDataTableRows(dt), i1), 0).ToString) + 4)))
            m1 = GetDataViewCount(dv1) - 1
            For j1 = 0 To m1
                Call DoApplicationEvents(LoadAgkpValue())
                nod2 = AddTreeNode(GetTreeNodeNodes(nod), GetDataRowViewValue(GetDataViewItem(dv1, j1), 0).ToString, GetDataRowViewValue(GetDataViewItem(dv1, j1), 1).ToString)
                Call SetDataViewRowFilter(dv2, ConvertToStringValue(ConcatenateValues(ConcatenateValues(ConcatenateValues(ResourceStrings.GetString(28654), GetDataRowViewValue(GetDataViewItem(dv1, j1), 0)), ResourceStrings.GetString(28680)), GetStringLength(GetDataRowViewValue(GetDataViewItem(dv1, j1), 0).ToString) + 4)))
                m2 = GetDataViewCount(dv2) - 1
                For k1 = 0 To m2
                    Call DoApplicationEvents(LoadAgkpValue())
                    nod3 = AddTreeNode(GetTreeNodeNodes(nod2), GetDataRowViewValue(GetDataViewItem(dv2, k1), 0).ToString, GetDataRowViewValue(GetDataViewItem(dv2, k1), 1).ToString)
                    Call SetDataViewRowFilter(dv3, ConvertToStringValue(ConcatenateValues(ConcatenateValues(ConcatenateValues(ResourceStrings.GetString(28654), GetDataRowViewValue(GetDataViewItem(dv2, k1), 0)), ResourceStrings.GetString(28680)), GetStringLength(GetDataRowViewValue(GetDataViewItem(dv2, k1), 0).ToString) + 4)))
                    m3 = GetDataViewCount(dv3) - 1
                    For l1 = 0 To m3
                        Call DoApplicationEvents(LoadAgkpValue())
                        nod4 = AddTreeNode(GetTreeNodeNodes(nod3), GetDataRowViewValue(GetDataViewItem(dv3, l1), 0).ToString, GetDataRowViewValue(GetDataViewItem(dv3, l1), 1).ToString)
                    Next
                Next
            Next
        Next

        ' Any exception from expanding, such as a missing node at index 0, is swallowed so that
        ' loading carries on.
        Try
            Call ExpandTreeNode(GetTreeNodeByIndex(GetTagRecordData(GetTreeViewComboBox1(Me)), 0))
            Call ExpandAllTreeNodes(GetTreeNodeByIndex(GetTagRecordData(GetTreeViewComboBox1(Me)), 0))
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' 创建dataGrid列
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ConfigureColumns()
        Dim n1 As Integer
        Dim i As Integer

        ' Removing the old columns and detaching the data source first means a repeated call does
        ' not stack up duplicate columns.
        Call ClearGridColumns(GetGridColumns(GetDataGridView1(Me)))
        Call SetGridDataSource(GetDataGridView1(Me), Nothing)
        ' The columns are named "0" to "14" through IntToText, and their header texts come from
        ' resources.
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(0), ResourceStrings.GetString(28274))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(1), ResourceStrings.GetString(28262))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(2), ResourceStrings.GetString(49298))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(3), ResourceStrings.GetString(50432))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(4), ResourceStrings.GetString(28232))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(5), ResourceStrings.GetString(28224))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(6), ResourceStrings.GetString(28208))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(7), ResourceStrings.GetString(28200))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(8), ResourceStrings.GetString(71238))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(9), ResourceStrings.GetString(28118))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(10), ResourceStrings.GetString(49770))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(11), ResourceStrings.GetString(28216))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(12), ResourceStrings.GetString(24456))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(13), ResourceStrings.GetString(71248))
        Call AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToText(14), ResourceStrings.GetString(71258))
        ' Only the first two columns get fixed widths (80 and 70); the others keep their defaults.
        Call SetColumnWidth(GetGridColumnAt(GetGridColumns(GetDataGridView1(Me)), 0), 80)
        Call SetColumnWidth(GetGridColumnAt(GetGridColumns(GetDataGridView1(Me)), 1), 70)

        ' With fifteen columns n1 is 14, so sorting is turned off on every column.
        n1 = GetBaseCollectionCount(GetGridColumns(GetDataGridView1(Me))) - 1
        For i = 0 To n1
            Call SetColumnSortMode(GetGridColumnAt(GetGridColumns(GetDataGridView1(Me)), i), DataGridViewColumnSortMode.NotSortable)
        Next

    End Sub

    Private Sub HandleRowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim n1 As Integer
        Dim k As Integer
        Dim j As Integer

        ' Renumbers all rows, not only the added ones, with 1-based labels and skips the last row.
        ' For example, 4 rows give n1 = 2, so rows 0 to 2 are labelled "1" to "3".
        n1 = GetRowCollectionCount(GetGridRows(GetDataGridView1(Me))) - 2
        For k = 0 To n1
            j = k + 1
            Call SetCellValue(GetRowHeaderCell(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), k)), j.ToString)
        Next

    End Sub

    Private Sub HandleRowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim n1 As Integer
        Dim k As Integer
        Dim j As Integer

        ' Repeats the full renumbering from HandleRowsAdded, so the labels close up after a
        ' removal.
        n1 = GetRowCollectionCount(GetGridRows(GetDataGridView1(Me))) - 2
        For k = 0 To n1
            j = k + 1
            Call SetCellValue(GetRowHeaderCell(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), k)), j.ToString)
        Next
    End Sub

    Private Sub HandleDataBound(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Compares the index of the first selected row with the last row index. For example,
            ' with 5 rows, selecting row 4 clears the selection. When nothing is selected, reading
            ' item 0 throws and the empty Catch ignores it.
            Dim rsf As Boolean = GetBandIndex(GetSelectedRowAt(GetSelectedRows(GetDataGridView1(Me)), 0)) = GetRowCollectionCount(GetGridRows(GetDataGridView1(Me))) - 1

            If rsf Then
                Call ClearGridSelection(GetDataGridView1(Me))
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub HandleMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyLineTextBox4.MouseUp
        Dim result As Boolean

        ' While the picker's drop-down is open, _isPrinting is True and the mouse-up does nothing.
        result = Not _isPrinting
        If Not result Then
            Exit Sub
        End If
        Call FocusControl(GetDateTimePicker1(Me))
        ' Focus moves to the picker first, so the resource-string keystrokes are sent to it.
        Call SendKeysText(GetKeyboard(GetPrimaryState()), ResourceStrings.GetString(50482))
    End Sub

    Private Sub HandleMenuOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.DropDown
        ' Stays True until CloseUp, which blocks HandleMouseUp in the meantime.
        _isPrinting = True
    End Sub

    Private Sub HandleMenuClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.CloseUp
        _isPrinting = False
    End Sub

    Private Sub HandleRefresh(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Call SetTextBoxText(GetMyLineTextBox4(Me), FormatValue(GetDateTimePickerValue(GetDateTimePicker1(Me)), ResourceStrings.GetString(50408)))
    End Sub

End Class
End Namespace
