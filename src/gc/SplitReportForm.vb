' Shows two linked reports for a date range: an upper detail grid (DataGridView1) and a lower
' detail grid (DataGridView4), each paired with a totals grid (DataGridView2, DataGridView3) whose
' column headers carry the totals and whose column widths follow the detail grid. The query button
' starts BackgroundWorker1, which loads both detail tables and both totals records.
' Double-clicking an upper row starts BackgroundWorker2, which reloads only the lower grid,
' filtered by that row's first cell. Each worker binds its tables on the UI thread through Invoke
' and leaves its totals in form fields, which its completion handler copies into headers before
' fitting rows and syncing widths. Neither worker is started while the other is busy, so the two
' never write the shared fields at the same time.
Imports System.ComponentModel
Imports Localization
Imports Timestamps
Imports ReportData
Imports App.Timing3
Imports App.Reports
Imports App.Forms4
Imports AppCore
Imports Dialogs
Imports DataExport

Namespace gc
Partial Class SplitReportForm


    ''' <summary>
    ''' AppHost2.StartupHelper.aghp and ybc run before InitializeComponent, so they act on the form
    ''' before any designer controls exist.
    ''' </summary>
    Sub New()
        AppHost2.StartupHelper.aghp()
        ybc(Me)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Filter value taken from the first cell of the double-clicked upper row; BackgroundWorker2
    ''' places it between two resource strings to build the lower grid's filter.
    ''' </summary>
    Dim dpmc As String
    ''' <summary>
    ''' Upper totals record, written by BackgroundWorker1 on its worker thread and read only in that
    ''' worker's completion handler.
    ''' </summary>
    Dim csdata As New TimingState
    ''' <summary>
    ''' Lower totals record, written by either worker and read by whichever completion handler
    ''' follows it.
    ''' </summary>
    Dim dpxx As New TimestampRecord

    Private Sub SplitReportForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Reduces the picker value to a date-only string through a resource format. Both pickers
        ' are then rebuilt by appending a different resource suffix to that same date, so they
        ' share one day and differ only by their suffixes.
        Dim today As Date = CDate(Format(DateTimePicker1.Value, ResourceStrings.agff(50408)))
        DateTimePicker1.Value = CDate(today & ResourceStrings.agff(51206))
        DateTimePicker2.Value = CDate(today & ResourceStrings.agff(51228))
        创建列DataGridView()
    End Sub

    ''' <summary>
    ''' Rebuilds the totals grids with fixed column counts, 8 for the upper and 14 for the lower,
    ''' keyed "0" upward with blank headers. Totals later go into these headers, and the width sync
    ''' indexes these columns by the detail grids' column positions.
    ''' </summary>
    Private Sub 创建列DataGridView()
        '创建列
        DataGridView2.Columns.Clear()
        DataGridView2.DataSource = Nothing
        DataGridView2.Columns.Add(CStr(0), "")
        DataGridView2.Columns.Add(CStr(1), "")
        DataGridView2.Columns.Add(CStr(2), "")
        DataGridView2.Columns.Add(CStr(3), "")
        DataGridView2.Columns.Add(CStr(4), "")
        DataGridView2.Columns.Add(CStr(5), "")
        DataGridView2.Columns.Add(CStr(6), "")
        DataGridView2.Columns.Add(CStr(7), "")
        For i As Integer = 0 To DataGridView2.Columns.Count - 1
            DataGridView2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        DataGridView2.TopLeftHeaderCell.Value = ResourceStrings.agff(49778)

        DataGridView3.Columns.Clear()
        DataGridView3.DataSource = Nothing
        DataGridView3.Columns.Add(CStr(0), "")
        DataGridView3.Columns.Add(CStr(1), "")
        DataGridView3.Columns.Add(CStr(2), "")
        DataGridView3.Columns.Add(CStr(3), "")
        DataGridView3.Columns.Add(CStr(4), "")
        DataGridView3.Columns.Add(CStr(5), "")
        DataGridView3.Columns.Add(CStr(6), "")
        DataGridView3.Columns.Add(CStr(7), "")
        DataGridView3.Columns.Add(CStr(8), "")
        DataGridView3.Columns.Add(CStr(9), "")
        DataGridView3.Columns.Add(CStr(10), "")
        DataGridView3.Columns.Add(CStr(11), "")
        DataGridView3.Columns.Add(CStr(12), "")
        DataGridView3.Columns.Add(CStr(13), "")
        For j As Integer = 0 To DataGridView3.Columns.Count - 1
            DataGridView3.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        DataGridView3.TopLeftHeaderCell.Value = ResourceStrings.agff(49778)
    End Sub

    Private Sub SplitReportForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Clears IsReceiptsLoaded on the MainForm reached through the application context every
        ' time this form closes.
        CType(d.AppContext.agkr.BSForm, MainForm).IsReceiptsLoaded = False

    End Sub

    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        ' The query runs only when the access check on the two settings values passes; otherwise a
        ' TitleDragForm dialog is shown instead.
        If al.AccessChecker.edk(ResourceStrings.agff(4436), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi) Then
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            ' The query is ignored, not queued, while either worker is busy.
            If BackgroundWorker1.IsBusy = False AndAlso BackgroundWorker2.IsBusy = False Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            Dim deniedForm As New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
            deniedForm.ShowDialog()
        End If
    End Sub

    Private Sub CrystalButton2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton2.MouseClick
        If al.AccessChecker.edk(ResourceStrings.agff(4436), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi) Then
            ' Exports the upper detail grid under a resource-provided name. The completion dialog
            ' appears only when ExportGridToFile returns True; on False nothing is shown.
            If DataExporter.ExportGridToFile(DataGridView1, ResourceStrings.agff(64380)) Then
                Dim doneForm As New TitleDragForm(ResourceStrings.agff(25346), ResourceStrings.agff(4188))
                doneForm.ShowDialog()
            End If
        Else
            Dim deniedForm As New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
            deniedForm.ShowDialog()
        End If
    End Sub

    Private Sub CrystalButton3_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton3.MouseClick
        If al.AccessChecker.edk(ResourceStrings.agff(4436), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi) Then
            ' Same export flow as the upper grid's button, applied to the lower detail grid.
            If DataExporter.ExportGridToFile(DataGridView4, ResourceStrings.agff(64400)) Then
                Dim doneForm As New TitleDragForm(ResourceStrings.agff(25346), ResourceStrings.agff(4188))
                doneForm.ShowDialog()
            End If
        Else
            Dim deniedForm As New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
            deniedForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke, with the DataTable passed in the sender position.
    ''' Binding regenerates the grid's columns, so the widths are set afterwards and skipped
    ''' silently when the table has fewer than two columns.
    ''' </summary>
    Private Sub SetText(ByVal [text] As DataTable, ByVal e As EventArgs)
        DataGridView1.DataSource = [text]
        Try
            DataGridView1.Columns(0).Width = 100
            DataGridView1.Columns(1).Width = 90
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lower-grid counterpart of SetText, which widens only the first column.
    ''' </summary>
    Private Sub SetText2(ByVal [text] As DataTable, ByVal e As EventArgs)
        DataGridView4.DataSource = [text]
        Try
            DataGridView4.Columns(0).Width = 90
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each query inside the Invoke argument arrays runs here on the worker thread; only the
    ''' binding in SetText and SetText2 is marshalled to the UI thread, and Invoke waits until that
    ''' binding finishes. The lower grid gets an empty filter string, unlike the double-click path.
    ''' </summary>
    Private Sub e_InitConn(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Me.Invoke(New EventHandler(AddressOf SetText), New Object() {ReportQueries.FetchPeriodTableByRange(DateTimePicker1, DateTimePicker2), EventArgs.Empty})
        csdata = ReportQueries.ReadRecord(DateTimePicker1, DateTimePicker2)
        Me.Invoke(New EventHandler(AddressOf SetText2), New Object() {ReportDataLoader.LoadTableByDateRangeAndFilter(DateTimePicker1, DateTimePicker2, ""), EventArgs.Empty})
        dpxx = ReportDataLoader.ReadRecord(DateTimePicker1, DateTimePicker2, "")
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after BackgroundWorker1 ends. Totals go into fixed header positions:
    ''' 6, 5 and 4 in the upper totals grid, and 13, 12 and 10 in the lower one. Because widths are
    ''' copied position by position, these line up under the matching detail columns. If a field
    ''' access throws, its Try skips the rest of that grid's headers.
    ''' </summary>
    Private Sub e_InitConn2(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            DataGridView2.Columns(6).HeaderText = csdata.金额.ToString()
            DataGridView2.Columns(5).HeaderText = csdata.配货数量.ToString()
            DataGridView2.Columns(4).HeaderText = csdata.数量.ToString()
        Catch ex As Exception

        End Try
        Try
            DataGridView3.Columns(13).HeaderText = dpxx.Eta.ToString()
            DataGridView3.Columns(12).HeaderText = dpxx.Zeta.ToString()
            DataGridView3.Columns(10).HeaderText = dpxx.Delta.ToString()
        Catch ex As Exception

        End Try
        ' Rows are fitted only after the headers are set, and each fit also re-syncs its totals
        ' widths.
        FitUpperGridRows()
        FitLowerGridRows()
    End Sub

    ''' <summary>
    ''' Reloads only the lower grid and its totals, using the same date range and a filter that
    ''' embeds dpmc; the upper grid and csdata are left as they were.
    ''' </summary>
    Private Sub e_InitConnSQL2(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Me.Invoke(New EventHandler(AddressOf SetText2), New Object() {ReportDataLoader.LoadTableByDateRangeAndFilter(DateTimePicker1, DateTimePicker2, ResourceStrings.agff(64308) & dpmc & ResourceStrings.agff(64324)), EventArgs.Empty})
        dpxx = ReportDataLoader.ReadRecord(DateTimePicker1, DateTimePicker2, ResourceStrings.agff(64308) & dpmc & ResourceStrings.agff(64324))
    End Sub

    ''' <summary>
    ''' Refreshes only the lower totals and rows, because BackgroundWorker2 never touches the upper
    ''' grid.
    ''' </summary>
    Private Sub e_InitConnSQL3(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Try
            DataGridView3.Columns(13).HeaderText = dpxx.Eta.ToString()
            DataGridView3.Columns(12).HeaderText = dpxx.Zeta.ToString()
            DataGridView3.Columns(10).HeaderText = dpxx.Delta.ToString()
        Catch ex As Exception

        End Try
        FitLowerGridRows()
    End Sub

    ''' <summary>
    ''' Turns the final row of the upper grid into a read-only filler that takes up the space below
    ''' the data rows, then aligns the totals grid widths.
    ''' </summary>
    Private Sub FitUpperGridRows()
        Dim aa As Integer = DataGridView1.ColumnHeadersHeight  '获取表头行高
        Dim bb As Integer = DataGridView1.RowTemplate.Height '获取数据行高
        ' Late-bound call: it reads a resource-named member of the bound data source and calls a
        ' resource-named method on the result with an empty string. A name that does not exist
        ' fails only at run time, and this line sits outside any Try.
        CallByName(CallByName(DataGridView1.DataSource, ResourceStrings.agff(25320), CallType.Get), ResourceStrings.agff(8066), CallType.Method, "")
        ' For an empty grid lastRow is -1, so the Rows(lastRow - 1) access below throws and the
        ' catch leaves the rows unchanged.
        Dim lastRow As Integer = DataGridView1.RowCount - 1
        Try
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception

        End Try
        Try
            ' With a single row, that row takes all the height below the header: in a 300-pixel
            ' grid with a 25-pixel header it becomes 275.
            If lastRow = 0 Then
                DataGridView1.Rows(lastRow).Height = DataGridView1.Height - aa - (DataGridView1.RowCount - 1) * bb
                DataGridView1.Rows(lastRow).ReadOnly = True
            Else
                ' The row above the filler gets the template height back and becomes editable, so
                ' only the final row keeps the filler size.
                DataGridView1.Rows(lastRow - 1).ReadOnly = False
                DataGridView1.Rows(lastRow - 1).Height = bb
                ' Example: header 25, template row 22, grid 300. With 5 rows, 25 + 4*22 = 113
                ' fits, so the last row gets 300 - 113 = 187. With 15 rows, 25 + 14*22 = 333
                ' exceeds 300, so the last row shrinks to 10.
                If aa + (DataGridView1.RowCount - 1) * bb > DataGridView1.Height Then
                    DataGridView1.Rows(lastRow).Height = 10
                    DataGridView1.Rows(lastRow).ReadOnly = True
                Else
                    DataGridView1.Rows(lastRow).Height = DataGridView1.Height - aa - (DataGridView1.RowCount - 1) * bb
                    DataGridView1.Rows(lastRow).ReadOnly = True
                End If
            End If
        Catch ex As Exception

        End Try
        SyncUpperTotalsWidths()
    End Sub

    ''' <summary>
    ''' Same fitting as FitUpperGridRows, applied to the lower detail grid and followed by the lower
    ''' width sync.
    ''' </summary>
    Private Sub FitLowerGridRows()
        Dim aa As Integer = DataGridView4.ColumnHeadersHeight  '获取表头行高
        Dim bb As Integer = DataGridView4.RowTemplate.Height '获取数据行高
        CallByName(CallByName(DataGridView4.DataSource, ResourceStrings.agff(25320), CallType.Get), ResourceStrings.agff(8066), CallType.Method, "")
        Dim lastRow As Integer = DataGridView4.RowCount - 1
        Try
            For i As Integer = 0 To DataGridView4.Columns.Count - 1
                DataGridView4.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception

        End Try
        Try
            If lastRow = 0 Then
                DataGridView4.Rows(lastRow).Height = DataGridView4.Height - aa - (DataGridView4.RowCount - 1) * bb
                DataGridView4.Rows(lastRow).ReadOnly = True
            Else
                DataGridView4.Rows(lastRow - 1).ReadOnly = False
                DataGridView4.Rows(lastRow - 1).Height = bb
                If aa + (DataGridView4.RowCount - 1) * bb > DataGridView4.Height Then
                    DataGridView4.Rows(lastRow).Height = 10
                    DataGridView4.Rows(lastRow).ReadOnly = True
                Else
                    DataGridView4.Rows(lastRow).Height = DataGridView4.Height - aa - (DataGridView4.RowCount - 1) * bb
                    DataGridView4.Rows(lastRow).ReadOnly = True
                End If
            End If
        Catch ex As Exception

        End Try
        SyncLowerTotalsWidths()
    End Sub

    ''' <summary>
    ''' Copies each upper detail column width to the same position in DataGridView2. The last
    ''' position instead takes what remains of DataGridView2's width after the other columns and its
    ''' row headers, e.g. 800 - 600 - 40 = 160. The loop follows DataGridView1's column count, so a
    ''' totals grid with fewer columns throws and the catch stops the sync partway.
    ''' </summary>
    Private Sub SyncUpperTotalsWidths()
        Dim usedWidth As Double = 0
        Try
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                If i <> DataGridView1.Columns.Count - 1 Then
                    usedWidth += DataGridView1.Columns(i).Width
                    DataGridView2.Columns(i).Width = DataGridView1.Columns(i).Width
                Else
                    DataGridView2.Columns(i).Width = CInt(DataGridView2.Width - usedWidth - DataGridView2.RowHeadersWidth)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lower counterpart: DataGridView4's widths are copied into DataGridView3, and its last column
    ''' fills the remainder.
    ''' </summary>
    Private Sub SyncLowerTotalsWidths()
        Dim usedWidth As Double = 0
        Try
            For i As Integer = 0 To DataGridView4.Columns.Count - 1
                If i <> DataGridView4.Columns.Count - 1 Then
                    usedWidth += DataGridView4.Columns(i).Width
                    DataGridView3.Columns(i).Width = DataGridView4.Columns(i).Width
                Else
                    DataGridView3.Columns(i).Width = CInt(DataGridView3.Width - usedWidth - DataGridView3.RowHeadersWidth)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' Numbers every row header from 1 except the last row, which is the filler set by the row
        ' fitting. The whole grid is renumbered on each add.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            Dim rowNumber As Integer = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = rowNumber.ToString()
        Next
    End Sub

    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Same renumbering after removals, so the numbers stay contiguous.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            Dim rowNumber As Integer = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = rowNumber.ToString()
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Keeps the filler row from appearing selected. With nothing selected, SelectedRows(0)
            ' throws and the catch ignores it.
            If DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1 Then
                DataGridView1.ClearSelection()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.SizeChanged
        ' Both totals grids are re-synced only here, so resizing DataGridView4 alone does not
        ' trigger the lower sync.
        SyncUpperTotalsWidths()
        SyncLowerTotalsWidths()
    End Sub

    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Dim value As String
        Try
            Dim rowIndex As Long = -1
            ' A missing current cell throws into the catch, and an empty first cell starts
            ' nothing.
            rowIndex = DataGridView1.CurrentCell.RowIndex
            value = ""
            value = CStr(DataGridView1.Rows(CInt(rowIndex)).Cells(0).Value)
            If value <> "" Then
                dpmc = value
                BackgroundWorker2.WorkerReportsProgress = True
                BackgroundWorker2.WorkerSupportsCancellation = True
                ' A double-click while any load is running is dropped, not queued.
                If BackgroundWorker2.IsBusy = False AndAlso BackgroundWorker1.IsBusy = False Then
                    BackgroundWorker2.RunWorkerAsync()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView4_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView4.RowsAdded
        ' Lower-grid counterpart of the upper renumbering, again leaving the filler row
        ' unnumbered.
        For i As Integer = 0 To DataGridView4.Rows.Count - 2
            Dim rowNumber As Integer = i + 1
            DataGridView4.Rows(i).HeaderCell.Value = rowNumber.ToString()
        Next
    End Sub

    Private Sub DataGridView4_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView4.RowsRemoved
        ' Renumbers the lower grid after removals, skipping the filler row.
        For i As Integer = 0 To DataGridView4.Rows.Count - 2
            Dim rowNumber As Integer = i + 1
            DataGridView4.Rows(i).HeaderCell.Value = rowNumber.ToString()
        Next
    End Sub

    Private Sub DataGridView4_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView4.SelectionChanged
        Try
            ' Clears the selection when it lands on the lower filler row; an empty selection
            ' throws and is ignored.
            If DataGridView4.SelectedRows(0).Index = DataGridView4.Rows.Count - 1 Then
                DataGridView4.ClearSelection()
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
