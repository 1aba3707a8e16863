' Shows a date-filtered table in the upper grid and, for a double-clicked row, a related detail
' table in the lower grid, and can export either grid to a file. Each grid is filled by its own
' BackgroundWorker: DoWork runs the query and hands the resulting DataTable to the UI thread
' through Invoke, and RunWorkerCompleted then pads the grid with a stretched, read-only last row.
' Two form-level fields carry the query parameters from the UI handlers into the workers.
' Refreshing and exporting run only after a permission check passes.
Imports Localization

Namespace DataViewer
Friend Class MainForm
    Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Read by BackgroundWorker1's DoWork as the extra query parameter; Form_Load sets it before
    ''' the first query starts.
    ''' </summary>
    Dim Temp_CustomParamiter1 As Object = ""
    ''' <summary>
    ''' Set from the first cell of the double-clicked upper row just before BackgroundWorker2
    ''' starts, so DoWork reads the value that was current at launch.
    ''' </summary>
    Dim Temp_CustomParamiter2 As Object = ""
    ''' <summary>
    ''' Clears a flag on the main form of the host container when this form closes.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DirectCast(DirectCast(d.AppContext.HostContainer, d.AppContext.HostForm).BSForm, App.Forms4.MainForm).IsStockLedgerOpen = False
    End Sub
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Round-trips the picker's value through a format string, so only the parts that format
        ' keeps survive in a.
        Dim a As Date = CDate(Format(DateTimePicker1.Value, ResourceStrings.GetString(50408))) '取得日期值
        ' Both pickers are rebuilt from the same text of a with different strings appended, so
        ' they share that base and differ only in what each appended string adds.
        DateTimePicker1.Value = CDate(CStr(a) & ResourceStrings.GetString(51206))
        DateTimePicker2.Value = CDate(CStr(a) & ResourceStrings.GetString(51228))
        ' Replaced on every load, before the first query runs.
        AppCore.Settings2.Slot20 = New App.Sessions.SessionRecord()
        Temp_CustomParamiter1 = ResourceStrings.GetString(71584)
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws if the worker is already running, so the start is skipped while it
        ' is busy.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Runs on the UI thread through Invoke and rebinds the grid; the fixed widths assume the table
    ''' has at least two columns.
    ''' </summary>
    Private Sub Initial_DataGrid1(ByVal DT_DataGrid1 As System.Data.DataTable, ByVal e As System.EventArgs)
        DataGridView1.DataSource = DT_DataGrid1
        DataGridView1.Columns(0).Width = 100
        DataGridView1.Columns(1).Width = 90
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The query runs on the worker thread while Invoke's argument array is built; only the
        ' binding is moved onto the UI thread, because controls may only be changed there.
        Me.Invoke(New EventHandler(AddressOf Initial_DataGrid1), New Object() {DataAccess10.QueryHelper.FillFilteredTable(DateTimePicker1, DateTimePicker2, Temp_CustomParamiter1), EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs after DoWork has returned, and by then Invoke has already bound the new table.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        DGV1_AddBlankRow()
    End Sub
    Private Sub DGV1_AddBlankRow()
        Dim HeaderHeight As Integer
        Dim RowHeight As Integer
        Dim RowNum As Integer
        HeaderHeight = DataGridView1.ColumnHeadersHeight
        RowHeight = DataGridView1.RowTemplate.Height
        ' Calls a member of the bound data source by name, then a method on the result with an
        ' empty string; after this the grid's last row is treated as the filler row.
        CallByName(CallByName(DataGridView1.DataSource, ResourceStrings.GetString(25320), CallType.Get), ResourceStrings.GetString(8066), CallType.Method, "")
        RowNum = DataGridView1.RowCount - 1
        Try
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try
        Try
            ' With one row, it is the filler. Example: grid height 300, header 25, row height 22
            ' gives 300-25-0-2 = 273.
            If RowNum = 0 Then
                DataGridView1.Rows(RowNum).Height = DataGridView1.Height - HeaderHeight - (DataGridView1.RowCount - 1) * RowHeight - 2
                DataGridView1.Rows(RowNum).ReadOnly = True
            Else
                ' The row above the filler may have been a filler in an earlier pass, so it gets
                ' its normal height back and becomes editable again.
                DataGridView1.Rows(RowNum - 1).ReadOnly = False
                DataGridView1.Rows(RowNum - 1).Height = RowHeight
                ' Example: RowCount 5 gives RowNum 4. Then 25+4*22 = 113, which does not exceed
                ' 300, so the filler gets 300-25-88-2 = 185. If the rows already overflow the
                ' grid, the filler shrinks to 10.
                If HeaderHeight + (DataGridView1.RowCount - 1) * RowHeight > DataGridView1.Height Then
                    DataGridView1.Rows(RowNum).Height = 10
                    DataGridView1.Rows(RowNum).ReadOnly = True
                Else
                    DataGridView1.Rows(RowNum).Height = DataGridView1.Height - HeaderHeight - (DataGridView1.RowCount - 1) * RowHeight - 2
                    DataGridView1.Rows(RowNum).ReadOnly = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' Numbers every row header except the last one, so the filler row stays blank; the whole
        ' range is renumbered on each add.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString
        Next
    End Sub
    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Renumbers after a removal so the numbers stay continuous; the last row is skipped, as in
        ' the add handler.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString
        Next
    End Sub
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Stops the filler row from showing as selected. With no selected row, SelectedRows(0)
            ' throws and the error is discarded.
            If DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1 Then
                DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        ' The permission key and two values from the settings object decide access; on success the
        ' upper query runs again with the current picker dates.
        If al.AccessChecker.CheckPermission(ResourceStrings.GetString(4328), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            If Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            ' Shown when access is denied; no query runs.
            Dim a As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            a.ShowDialog()
        End If
    End Sub

    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Dim Cell_Value As String
        Try
            Dim Value_rownumber As Long = -1
            ' A null CurrentCell throws here, and the catch drops the double-click without any
            ' message.
            Value_rownumber = DataGridView1.CurrentCell.RowIndex
            Cell_Value = ""
            Cell_Value = CStr(DataGridView1.Rows(CInt(Value_rownumber)).Cells(0).Value)
            ' An empty first cell, as on the filler row, starts no detail query.
            If Cell_Value <> "" Then
                Temp_CustomParamiter2 = Cell_Value
                BackgroundWorker2.WorkerReportsProgress = True
                BackgroundWorker2.WorkerSupportsCancellation = True
                ' While the worker is busy, the double-click still updates Temp_CustomParamiter2,
                ' but no new query starts for it.
                If Not BackgroundWorker2.IsBusy Then
                    BackgroundWorker2.RunWorkerAsync()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread through Invoke; unlike the upper grid, column widths are left at their
    ''' defaults.
    ''' </summary>
    Private Sub Initial_DataGrid2(ByVal DT_DataGrid2 As System.Data.DataTable, ByVal e As System.EventArgs)
        DataGridView2.DataSource = DT_DataGrid2
    End Sub
    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' The detail query uses the key stored by the double-click handler and runs on the worker
        ' thread; only the binding is moved onto the UI thread.
        Me.Invoke(New EventHandler(AddressOf Initial_DataGrid2), New Object() {Ordering.Data.OrderQueries.LoadDailySales(Temp_CustomParamiter2), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        DGV2_AddBlankRow()
    End Sub
    ''' <summary>
    ''' Same padding steps as the upper grid's, applied to DataGridView2.
    ''' </summary>
    Private Sub DGV2_AddBlankRow()
        Dim HeaderHeight As Integer
        Dim RowHeight As Integer
        Dim RowNum As Integer
        HeaderHeight = DataGridView2.ColumnHeadersHeight
        RowHeight = DataGridView2.RowTemplate.Height
        CallByName(CallByName(DataGridView2.DataSource, ResourceStrings.GetString(25320), CallType.Get), ResourceStrings.GetString(8066), CallType.Method, "")
        RowNum = DataGridView2.RowCount - 1
        Try
            For i As Integer = 0 To DataGridView2.Columns.Count - 1
                DataGridView2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try
        Try
            If RowNum = 0 Then
                DataGridView2.Rows(RowNum).Height = DataGridView2.Height - HeaderHeight - (DataGridView2.RowCount - 1) * RowHeight - 2
                DataGridView2.Rows(RowNum).ReadOnly = True
            Else
                DataGridView2.Rows(RowNum - 1).ReadOnly = False
                DataGridView2.Rows(RowNum - 1).Height = RowHeight
                ' Same overflow test as the upper grid's: rows taller than the grid get a 10-pixel
                ' filler, otherwise the filler takes up the remaining height.
                If HeaderHeight + (DataGridView2.RowCount - 1) * RowHeight > DataGridView2.Height Then
                    DataGridView2.Rows(RowNum).Height = 10
                    DataGridView2.Rows(RowNum).ReadOnly = True
                Else
                    DataGridView2.Rows(RowNum).Height = DataGridView2.Height - HeaderHeight - (DataGridView2.RowCount - 1) * RowHeight - 2
                    DataGridView2.Rows(RowNum).ReadOnly = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataGridView2_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView2.RowsAdded
        ' Same header numbering as the upper grid's, skipping the filler row.
        For i As Integer = 0 To DataGridView2.Rows.Count - 2
            DataGridView2.Rows(i).HeaderCell.Value = (i + 1).ToString
        Next
    End Sub
    Private Sub DataGridView2_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView2.RowsRemoved
        For i As Integer = 0 To DataGridView2.Rows.Count - 2
            DataGridView2.Rows(i).HeaderCell.Value = (i + 1).ToString
        Next
    End Sub
    Private Sub DataGridView2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.SelectionChanged
        Try
            ' Same deselection rule as the upper grid's, applied to the lower grid's filler row.
            If DataGridView2.SelectedRows(0).Index = DataGridView2.Rows.Count - 1 Then
                DataGridView2.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CrystalButton2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton2.MouseClick
        If al.AccessChecker.CheckPermission(ResourceStrings.GetString(4328), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            ' The confirmation dialog appears only when the exporter returns True; a False result
            ' shows nothing.
            If DataExport.DataExporter.ExportGridToFile(DataGridView1, ResourceStrings.GetString(71676)) Then
                Dim b As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(ResourceStrings.GetString(25346), ResourceStrings.GetString(4188))
                b.ShowDialog()
            End If
        Else
            Dim a As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            a.ShowDialog()
        End If
    End Sub
    Private Sub CrystalButton3_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton3.MouseClick
        If al.AccessChecker.CheckPermission(ResourceStrings.GetString(4328), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            ' Exports the lower grid with its own resource string; otherwise it behaves like the
            ' upper export, including the silent result on False.
            If DataExport.DataExporter.ExportGridToFile(DataGridView2, ResourceStrings.GetString(71690)) Then
                Dim b As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(ResourceStrings.GetString(25346), ResourceStrings.GetString(4188))
                b.ShowDialog()
            End If
        Else
            Dim a As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            a.ShowDialog()
        End If
    End Sub

End Class
End Namespace
